''' <summary>
''' Holds one collection record as a flat set of auto-implemented properties, with no methods,
''' validation or shared state, so consistency between fields rests with whoever fills it. The
''' fields cover addresses and coordinates, contact details, dates, integer codes for status, type
''' and assignment, and free-text references and comments. Unset non-nullable value types keep their
''' defaults, so zero, False or the default Date look the same as a real value. The nullable dates,
''' flags and OriginalCollectionGUID use Nothing to mark a missing value instead.
''' </summary>
Public Class CollectionModel

    Public Property AccEntity As String
    ''' <summary>
    ''' Decimal with no nullable wrapper: an unset coordinate reads as 0, which is also a valid
    ''' latitude, so zero alone does not prove the location is known.
    ''' </summary>
    Public Property AddressLatitude As Decimal
    Public Property AddressLine As String
    Public Property AddressLine2 As String
    Public Property AddressLine3 As String
    Public Property AddressLongitude As Decimal
    ''' <summary>
    ''' Nullable, so Nothing can mean not yet assigned; CollectionDate and PickupDate, by contrast,
    ''' always hold some Date.
    ''' </summary>
    Public Property AssignDate As Date?
    Public Property Attempts As Integer
    Public Property BillingContact As String
    Public Property BillingName As String
    Public Property Branch As Integer
    Public Property Building As String
    Public Property CallerName As String
    Public Property CancelReason As String
    ''' <summary>
    ''' Decimal keeps money amounts free of binary floating-point rounding.
    ''' </summary>
    Public Property CashAmount As Decimal
    Public Property CashLead As Boolean
    Public Property City As String
    Public Property CollectedDate As Date?
    Public Property CollectedEntryDate As Date?
    Public Property CollectionComments As String
    Public Property CollectionDate As Date
    Public Property CollectionDetails As String
    Public Property CollectionReference As String
    Public Property CollectionStatus As Integer
    Public Property CollectionType As Integer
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
    Public Property Dispatcher As Integer
    Public Property Email As String
    Public Property Entity As String
    Public Property Fax As String
    Public Property GUID As Guid
    Public Property ImportCollection As Boolean
    ''' <summary>
    ''' Three states: True, False, or Nothing when the value was never set.
    ''' </summary>
    Public Property IsRestricted As Boolean?
    Public Property LastCourierID As Integer
    Public Property Mobile As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Date
    Public Property OfficeClosingTime As String
    ''' <summary>
    ''' Nothing when absent, which is distinct from Guid.Empty on the GUID property.
    ''' </summary>
    Public Property OriginalCollectionGUID As Guid?
    Public Property OwnerEntity As String
    Public Property PaidOnline As Boolean?
    Public Property Party As Integer
    Public Property PaymentType As String
    Public Property Phone As String
    Public Property Phone2 As String
    Public Property PickupDate As Date
    Public Property PickupLatestTime As String
    Public Property PickupLocation As String
    Public Property PickupLocationCode As String
    ''' <summary>
    ''' Times are kept as plain strings, so no format or ordering against PickupLatestTime is
    ''' enforced here.
    ''' </summary>
    Public Property PickupReadyTime As String
    Public Property PickupReference As String
    Public Property PostCode As String
    Public Property ProductGroup As String
    Public Property Reference As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Reference4 As String
    Public Property RelayDate As Date?
    Public Property Reminder As String
    Public Property Reminder2 As String
    Public Property RouteCode As String
    Public Property RouteName As String
    Public Property ScheduleID As Integer
    Public Property Scheduled As Boolean
    Public Property ShieldService As Boolean
    Public Property SourceID As Integer
    Public Property State As String
    Public Property TS As Date
    Public Property TaxIDVATEINNumber As String
    Public Property TeamID As Integer
    Public Property TeamName As String
    Public Property Type As Integer
    Public Property Vehicle As String
    Public Property VehicleType As String
    Public Property WeightUnit As String
    Public Property templatesttime As String
    Public Property tempreadytime As String
End Class
