''' <summary>
''' Holds an integer Category with a Scope string and a CountryName string; setters are declared
''' before getters, which changes nothing at runtime, and no value is validated or linked to another
''' type.
''' </summary>
Public Class ArticleLocalizedContent
    Private _Category As Integer

    Public Property Category() As Integer
        Set(value As Integer)
            _Category = value
        End Set
        Get
            Return _Category
        End Get
    End Property


    Private _Scope As String

    Public Property Scope() As String
        Set(value As String)
            _Scope = value
        End Set
        Get
            Return _Scope
        End Get
    End Property


    Private _CountryName As String

    Public Property CountryName() As String
        Set(value As String)
            _CountryName = value
        End Set
        Get
            Return _CountryName
        End Get
    End Property
End Class
