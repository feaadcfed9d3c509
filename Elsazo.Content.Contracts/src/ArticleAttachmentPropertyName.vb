''' <summary>
''' Holds three settable values, an integer ID, a PropName string and a RegEx string, with no
''' validation; RegEx is stored as plain text, so nothing here checks that it compiles as a pattern.
''' </summary>
Public Class ArticleAttachmentPropertyName

    Private _ID As Integer

    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    Private _PropName As String

    Public Property PropName() As String
        Get
            Return _PropName
        End Get
        Set(value As String)
            _PropName = value
        End Set
    End Property

    Private _RegEx As String

    Public Property RegEx() As String
        Get
            Return _RegEx
        End Get
        Set(value As String)
            _RegEx = value
        End Set
    End Property

End Class
