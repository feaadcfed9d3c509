''' <summary>
''' Holds one shipment collection's data as plain auto-implemented properties, with no behavior,
''' validation or links between them. Callers set and read every value, and nothing here keeps
''' related values consistent, such as the pickup, collection and collected dates. Nullable
''' properties can stay Nothing when unset, while non-nullable ones take their type's default.
''' </summary>
Public Class ShipmentCollection
    Public Property AccEntity As String
    Public Property AddressLine As String
    Public Property AddressLine2 As String
    Public Property AddressLine3 As String
    Public Property AssignDate As Nullable(Of DateTime)
    Public Property BillingContact As String
    Public Property BillingName As String
    Public Property Branch As Nullable(Of Integer)
    Public Property Building As String
    Public Property CallerName As String
    Public Property CancelReason As String
    ''' <summary>
    ''' Decimal defaults to zero, so an unset amount reads the same as a real zero. Its unit is
    ''' whatever Currency holds, and nothing here checks the two match.
    ''' </summary>
    Public Property CashAmount As Decimal
    Public Property CashLead As Boolean
    Public Property City As String
    Public Property CollectedDate As Nullable(Of DateTime)
    Public Property CollectedEntryDate As Nullable(Of DateTime)
    Public Property CollectionComments As String
    ''' <summary>
    ''' Unlike the nullable dates, this property, PickupDate, ModifiedDate and TS read as
    ''' DateTime.MinValue when never assigned, not Nothing.
    ''' </summary>
    Public Property CollectionDate As DateTime
    Public Property CollectionReference As String
    ''' <summary>
    ''' Stored as a raw Byte with no enum or range check, so any value from 0 to 255 is accepted.
    ''' Party and Type work the same way.
    ''' </summary>
    Public Property CollectionStatus As Byte
    Public Property ConfirmationReason As String
    Public Property ConfirmationRequired As Boolean
    Public Property ContactPerson As String
    Public Property CountryCode As String
    Public Property CourierID As Integer
    Public Property CourierName As String
    Public Property CreatedBy As String
    Public Property Currency As String
    Public Property CustomerComments As String
    Public Property CustomerName As String
    Public Property CustomerNumber As String
    Public Property DimensionsUnit As String
    Public Property Dispatcher As Nullable(Of Integer)
    Public Property Email As String
    Public Property Entity As String
    Public Property Fax As String
    Public Property GUID As System.Guid
    ''' <summary>
    ''' Has three states: True, False or Nothing. CashLead and ConfirmationRequired can only be True
    ''' or False and default to False.
    ''' </summary>
    Public Property ImportCollection As Nullable(Of Boolean)
    Public Property LastCourierID As Nullable(Of Integer)
    Public Property Mobile As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As DateTime
    ''' <summary>
    ''' Times of day here and in the pickup and temp properties are free-form strings. Their format
    ''' isn't enforced, so comparing them needs parsing by the caller.
    ''' </summary>
    Public Property OfficeClosingTime As String
    Public Property OriginalCollectionGUID As Nullable(Of System.Guid)
    Public Property OwnerEntity As String
    Public Property Party As Byte
    Public Property PaymentType As String
    Public Property Phone As String
    Public Property Phone2 As String
    Public Property PickupDate As DateTime
    Public Property PickupLatestTime As String
    Public Property PickupLocation As String
    Public Property PickupLocationCode As String
    Public Property PickupReadyTime As String
    Public Property PostCode As String
    Public Property ProductGroup As String
    Public Property Reference As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Reference4 As String
    Public Property RelayDate As Nullable(Of DateTime)
    Public Property Reminder As String
    Public Property Reminder2 As String
    Public Property RouteCode As String
    Public Property RouteName As String
    Public Property ScheduleID As Integer
    Public Property SourceID As Nullable(Of Integer)
    Public Property State As String
    Public Property TeamID As Integer
    Public Property TeamName As String
    Public Property templatesttime As String
    Public Property tempreadytime As String
    Public Property TS As DateTime
    Public Property Type As Byte
    Public Property Vehicle As String
    Public Property VehicleType As Nullable(Of Integer)
    Public Property WeightUnit As String
End Class
