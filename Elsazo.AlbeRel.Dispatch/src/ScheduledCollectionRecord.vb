''' <summary>
''' Holds one scheduled collection as settable properties with no logic: customer contact and
''' address text, collection preferences, assignment fields and audit stamps. CashAmount, Branch,
''' CourierID, CollectionStatus, Dispatcher, LastScheduledDate and both coordinates are nullable, so
''' Nothing marks them unset. TeamID is a plain Integer and reads 0 if never assigned, and TS and
''' ModifiedDate read Date.MinValue. OfficeClosingTime is free text and is not parsed as a time.
''' ScheduledCollectionsDetailRecord has a ScheduledCollectionID integer that can hold this ID.
''' </summary>
Public Class ScheduledCollectionRecord
    Public Property ID As Integer
    Public Property CustomerNumber As String
    Public Property CustomerName As String
    Public Property ContactPerson As String
    Public Property AddressLine As String
    Public Property AddressLine2 As String
    Public Property AddressLine3 As String
    Public Property Building As String
    Public Property City As String
    Public Property State As String
    Public Property PostCode As String
    Public Property CountryCode As String
    Public Property Phone As String
    Public Property Phone2 As String
    Public Property Fax As String
    Public Property Email As String
    Public Property OfficeClosingTime As String
    Public Property CustomerComments As String
    Public Property PickupLocation As String
    Public Property Vehicle As String
    Public Property CashAmount As Nullable(Of Decimal)
    Public Property Currency As String
    Public Property WeightUnit As String
    Public Property DimensionsUnit As String
    Public Property CollectionComments As String
    Public Property Reference As String
    Public Property Entity As String
    Public Property AccEntity As String
    Public Property Branch As Nullable(Of Integer)
    Public Property TeamID As Integer
    Public Property RouteCode As String
    Public Property CourierID As Nullable(Of Integer)
    Public Property CollectionStatus As Nullable(Of Integer)
    Public Property CreatedBy As String
    Public Property TS As Date
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date
    Public Property Dispatcher As Nullable(Of Integer)

    Public Property LastScheduledDate As Nullable(Of Date)
    Public Property BillingName As String
    Public Property BillingContact As String
    Public Property TeamName As String
    Public Property AddressLatitude As Decimal?
    Public Property AddressLongitude As Decimal?
End Class
