''' <summary>
''' Lookup pair that maps a Short status ID to its description text.
''' </summary>
Public Class ArticleDiscussionStatus

#Region "Properties"

    Public Property ID As Short

    Public Property StatusDescription As String

#End Region

End Class
