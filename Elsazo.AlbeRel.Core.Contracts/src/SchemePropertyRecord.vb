''' <summary>
''' One named property of a scheme: PropertyName and PropertyValue, a byte Priority (0 to 255) and
''' an ExpectedResult string. Every property reads and writes its private backing field with no
''' checks. SchemeID and the Scheme reference are stored separately, so setting one never updates
''' the other, and callers must keep them matched. Scheme is Overridable so a derived class can
''' replace its accessors. ExtendedScheme carries these records in their own list beside the
''' SchemeRecord list.
''' </summary>
Public Class SchemePropertyRecord

#Region "Private Members"

    Private _ID As Integer
    Private _SchemeID As Integer
    Private _PropertyName As String
    Private _PropertyValue As String
    Private _Priority As Byte
    Private _ExpectedResult As String

    Private _Scheme As SchemeRecord

#End Region

#Region "Properties"

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    Public Property SchemeID() As Integer
        Get
            Return _SchemeID
        End Get
        Set(value As Integer)
            _SchemeID = value
        End Set
    End Property

    Public Property PropertyName As String
        Get
            Return _PropertyName
        End Get
        Set(value As String)
            _PropertyName = value
        End Set
    End Property

    Public Property PropertyValue As String
        Get
            Return _PropertyValue
        End Get
        Set(value As String)
            _PropertyValue = value
        End Set
    End Property

    Public Property Priority As Byte
        Get
            Return _Priority
        End Get
        Set(value As Byte)
            _Priority = value
        End Set
    End Property

    Public Property ExpectedResult As String
        Get
            Return _ExpectedResult
        End Get
        Set(value As String)
            _ExpectedResult = value
        End Set
    End Property

    Public Overridable Property Scheme As SchemeRecord
        Get
            Return _Scheme
        End Get
        Set(value As SchemeRecord)
            _Scheme = value
        End Set
    End Property

#End Region

End Class
