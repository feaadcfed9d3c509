''' <summary>
''' Holds four strings for a language, Code, Name, DisplayName and Orientation, with plain
''' accessors. Orientation is free text rather than an enumeration, so any value is accepted, and
''' none of the strings is checked against a list of codes or cultures.
''' </summary>
Public Class Language

    Private _Code As String

    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(value As String)
            _Code = value
        End Set
    End Property


    Private _Name As String

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(value As String)
            _Name = value
        End Set
    End Property


    Private _DisplayName As String

    Public Property DisplayName() As String
        Get
            Return _DisplayName
        End Get
        Set(value As String)
            _DisplayName = value
        End Set
    End Property

    Private _Orientation As String

    Public Property Orientation() As String
        Get
            Return _Orientation
        End Get
        Set(value As String)
            _Orientation = value
        End Set
    End Property


End Class
