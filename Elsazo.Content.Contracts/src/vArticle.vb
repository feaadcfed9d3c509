''' <summary>
''' Read-only style article summary that carries resolved class, category and subcategory names
''' beside their numeric IDs, plus per-user notification settings.
''' </summary>
Public Class vArticle

#Region "Properties"
    Public Property GUID As System.Guid

    Public Property ID As Integer

    Public Property Entity As String

    Public Property Subject As String

    Public Property VersionNumber As String

    Public Property CreatedBy As String

    Public Property Status As Short

    Public Property ModifiedDate As System.DateTime

    Public Property TS As System.DateTime

    Public Property ExpireBy As System.Nullable(Of Date)

    Public Property ClassName As String

    Public Property CatName As String

    Public Property SubCatName As String

    Public Property Category As Integer

    Public Property UserID As String

    ''' <summary>
    ''' Three states: True, False, or Nothing when no choice is stored.
    ''' </summary>
    Public Property NotifyMe As System.Nullable(Of Boolean)

    Public Property DiscussionNotificationTemplate As System.Nullable(Of Guid)

    Public Property UniqueGUID As System.Guid

    Public Property SubCategory As Integer

#End Region

End Class
