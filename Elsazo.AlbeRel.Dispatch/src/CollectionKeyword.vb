' Plain data holder for a keyword tied to a city and country. The branch, dispatcher and entity
' links are nullable, so any of them may be absent.
Imports Elsazo.Core.Base


Public Class CollectionKeyword
#Region "Public Properties"
    Public Property Id As Integer
    Public Property KeyWord As String
    Public Property CityId As Integer
    Public Property CountryCode As String
    Public Property CreatedBy As String
    Public Property CreatedDate As DateTime
    Public Property BranchId As Integer?
    Public Property DispatcherId As Integer?
    Public Property EntityID As Integer?
#End Region
End Class
