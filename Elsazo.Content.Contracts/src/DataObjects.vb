' Plain data holders for the summary rows returned by IContentService searches: subscription
' counts per class, category and subcategory, and a category management view with message totals,
' owners and last message date. Counts and dates are nullable, so Nothing is a separate state from
' zero and must be handled apart from it.
Imports System.ServiceModel

Imports Elsazo.Core
Imports Elsazo.Core.Workflow

Public Class CategorySubscription

    Public Property NumberOfSubs As Integer?
    Public Property ID As Integer
    Public Property CatName As String
    Public Property ClassID As Integer
    Public Property ClassName As String

End Class

Public Class SubcategorySubscription

    Public Property ID As Integer
    Public Property SubCatName As String
    Public Property Category As Integer
    Public Property CatName As String
    Public Property ClassID As Integer
    Public Property ClassName As String
    Public Property NumberOfSubs As Integer?

End Class

Public Class ClassSubscription

    Public Property ID As Integer

    Public Property ClassName As String

    Public Property NumberOFSubs As Integer?

End Class

Public Class ManageCategory
    Public Property ID As Integer
    Public Property CatName As String

    Public Property MessagesCount As Integer?

    Public Property LastMessage As Date?

    Public Property Owners As String

    Public Property Ts As DateTime
    Public Property ClassName As String
End Class
