''' <summary>
''' Holds one collection request as a flat set of auto-implemented properties with no logic of its
''' own. It covers customer and address details, the pickup window, courier assignment, status,
''' billing, references and a list of CollectionDetail lines. Outside code sets and reads every
''' value, and nothing here validates, converts or links one field to another. Value-type properties
''' start at their type defaults, while Nullable and reference-type properties start as Nothing, so
''' callers can tell an unset value from a real zero or False.
''' </summary>
Public Class CollectionRecord
    ''' <summary>
    ''' Guid is a value type, so a new instance holds the default Guid until a caller assigns one,
    ''' and no identifier is generated here.
    ''' </summary>
    Public Property GUID As System.Guid

    Public Property Entity As String

    Public Property AccEntity As String

    Public Property Branch As Integer

    Public Property CollectionReference As String

    Public Property ScheduleID As Integer

    ''' <summary>
    ''' This date is not Nullable, unlike AssignDate, RelayDate and CollectedDate, so an unset value
    ''' reads as the default Date rather than Nothing.
    ''' </summary>
    Public Property CollectionDate As Date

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

    Public Property TeamID As Integer

    Public Property RouteCode As String

    Public Property RouteName As String

    Public Property OfficeClosingTime As String

    Public Property CustomerComments As String

    Public Property PickupLocation As String

    Public Property PickupDate As Date

    ''' <summary>
    ''' Ready and latest times are kept as free strings, so any parsing, format checking or
    ''' comparison against PickupDate has to happen in calling code.
    ''' </summary>
    Public Property PickupReadyTime As String

    Public Property PickupLatestTime As String

    Public Property Vehicle As String

    ''' <summary>
    ''' CashAmount starts at zero, and no rule here ties it to Currency or CashLead.
    ''' </summary>
    Public Property CashAmount As Decimal

    Public Property Currency As String

    Public Property WeightUnit As String

    Public Property DimensionsUnit As String

    ''' <summary>
    ''' As a Byte, the status can only hold values from 0 to 255, and no mapping of those values is
    ''' defined here.
    ''' </summary>
    Public Property CollectionStatus As Byte

    Public Property Reference As String

    Public Property Reference2 As String

    Public Property CourierID As Integer

    Public Property CourierName As String

    Public Property AssignDate As Nullable(Of Date)

    Public Property RelayDate As Nullable(Of Date)

    Public Property CollectedDate As Nullable(Of Date)

    Public Property Dispatcher As Nullable(Of Integer)

    Public Property Reminder As String

    Public Property ConfirmationRequired As Boolean

    Public Property ConfirmationReason As String

    Public Property CreatedBy As String

    Public Property TS As Date

    Public Property ModifiedBy As String

    Public Property ModifiedDate As Date

    Public Property tempreadytime As String

    Public Property templatesttime As String

    Public Property CashLead As Boolean

    Public Property SourceID As Nullable(Of Integer)

    Public Property LastCourierID As Nullable(Of Integer)

    Public Property CancelReason As String

    Public Property PaymentType As String

    Public Property BillingName As String

    Public Property BillingContact As String

    Public Property CollectedEntryDate As Nullable(Of Date)

    Public Property TeamName As String

    Public Property Reminder2 As String

    Public Property CollectionComments As String

    Public Property Mobile As String

    ''' <summary>
    ''' The name is bracketed because Type is a reserved word in Visual Basic.
    ''' </summary>
    Public Property [Type] As Byte

    Public Property ProductGroup As String

    Public Property Party As Byte

    Public Property OriginalCollectionGUID As Nullable(Of System.Guid)

    Public Property OwnerEntity As String

    Public Property PickupLocationCode As String

    Public Property CallerName As String

    Public Property Reference3 As String

    Public Property Reference4 As String

    Public Property VehicleType As Nullable(Of Integer)

    Public Property ImportCollection As Nullable(Of Boolean)

    Public Property ShieldService As Nullable(Of Boolean)

    Public Property AddressLatitude As Nullable(Of Decimal)

    Public Property AddressLongitude As Nullable(Of Decimal)

    Public Property TaxIDVATEINNumber As String

    Public Property PickupReference As String

    Public Property Scheduled As Nullable(Of Boolean)

    Public Property Attempts As Nullable(Of Byte)

    Public Property CollectionType As Nullable(Of Byte)

    ''' <summary>
    ''' The list is never created here, so it is Nothing until assigned, and adding a detail first
    ''' needs a new list.
    ''' </summary>
    Public Property CollectionDetails As List(Of CollectionDetail)

    Public Property PaidOnline As Nullable(Of Boolean)

    Public Property IsRestricted As Nullable(Of Boolean)

End Class
