' Carries the keyword fields plus display names for the city, branch, dispatcher and entity next
' to their IDs. The class has no logic, so each name is set independently of its ID.
Imports Elsazo.Core.Base

Public Class CollectionKeywordDetailModel
    Public Property Id As Integer
    Public Property KeyWord As String
    Public Property CityId As Integer
    Public Property CityName As String
    Public Property CountryCode As String
    Public Property CreatedBy As String
    Public Property CreatedDate As DateTime
    Public Property BranchId As Integer?
    Public Property BranchName As String
    Public Property DispatcherId As Integer?
    Public Property DispatcherName As String
    Public Property EntityId As Integer?
    Public Property Entity As String
End Class
