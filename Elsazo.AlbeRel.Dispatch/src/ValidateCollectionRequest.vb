''' <summary>
''' Plain property bag for one collection: pickup date, time windows held as strings, customer and
''' contact details, three phone numbers, a three-line address with country code, and identifiers.
''' BranchId is nullable, so an unset branch differs from zero, while EntityId and SourceID read as
''' zero when unset; CollectionStatus is a Byte.
''' </summary>
Public Class ValidateCollectionRequest
    Public Property Guid As Guid
    Public Property PickupDate As Date
    Public Property PickupReadyTime As String
    Public Property PickupLatestTime As String
    Public Property OfficeClosingTime As String
    Public Property CustomerName As String
    Public Property CustomerNumber As String
    Public Property ContactPerson As String
    Public Property Phone As String
    Public Property Phone2 As String
    Public Property Mobile As String
    Public Property PostCode As String
    Public Property City As String
    Public Property State As String
    Public Property Entity As String
    Public Property EntityId As Integer
    Public Property SourceID As Integer
    Public Property AddressLine As String
    Public Property AddressLine2 As String
    Public Property AddressLine3 As String
    Public Property CountryCode As String
    Public Property Vehicle As String
    Public Property CollectionStatus As Byte
    Public Property AccountEntity As String
    Public Property BranchId As Integer?
End Class
