''' <summary>
''' Data holder for one discussion entry on an article, linked by ArticleGUID, with lookup objects
''' for its source, status and employee. The raw SourceID and Status values have the same types as
''' the ID properties of ArticleDiscussionSourceID and ArticleDiscussionStatus.
''' </summary>
Public Class ArticleDiscussion

#Region "Properties"

    Public Property GUID As System.Guid

    Public Property ArticleGUID As System.Guid

    ''' <summary>
    ''' Nullable, so an entry can exist without pointing to another entry.
    ''' </summary>
    Public Property PrevGUID As System.Nullable(Of System.Guid)

    Public Property UserID As String

    Public Property Body As String

    Public Property TS As Date

    Public Property Status As Short

    Public Property Owner As String

    Public Property Reason As String

    Public Property ReviewDate As System.Nullable(Of Date)

    Public Property URL As String

    Public Property SourceID As Integer

    Public Property PersonName As String

    Public Property DiscussionSource As ArticleDiscussionSourceID

    Public Property DiscussionStatus As ArticleDiscussionStatus

    Public Property Employee As Employee

#End Region

End Class
