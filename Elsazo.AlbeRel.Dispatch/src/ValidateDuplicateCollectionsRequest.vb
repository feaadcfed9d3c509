''' <summary>
''' Property bag holding a subset of the collection request's fields: pickup date and times,
''' customer, contact, phone, first address line and EntityId.
''' </summary>
Public Class ValidateDuplicateCollectionsRequest
    Public Property PickupDate As Date
    Public Property PickupReadyTime As String
    Public Property PickupLatestTime As String
    Public Property CustomerName As String
    Public Property CustomerNumber As String
    Public Property ContactPerson As String
    Public Property Phone As String
    Public Property AddressLine As String
    Public Property EntityId As Integer
End Class
