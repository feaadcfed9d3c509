''' <summary>
''' Lookup pair that maps an integer source ID to a display name.
''' </summary>
Public Class ArticleDiscussionSourceID

#Region "Properties"

    Public Property ID As Integer

    Public Property SourceName As String

#End Region

End Class
