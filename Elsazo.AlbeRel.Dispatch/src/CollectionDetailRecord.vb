''' <summary>
''' Holds the details of one collection as a flat set of auto-implemented properties with no logic,
''' checks or links between them. Value-type properties start at their defaults (zero, False,
''' DateTime.MinValue), while Nullable ones start with no value. Code that reads a record can tell
''' "never set" from a real zero or False only on the Nullable properties.
''' </summary>
Public Class CollectionDetailRecord
    Public Property GUID As Guid
    Public Property Entity As String
    Public Property AccEntity As String
    Public Property Branch As Integer
    Public Property CollectionReference As String
    Public Property ScheduleID As Integer
    ''' <summary>
    ''' Being a plain DateTime, this reads as DateTime.MinValue if never assigned, unlike the
    ''' Nullable dates further down.
    ''' </summary>
    Public Property CollectionDate As DateTime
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
    ''' <summary>
    ''' PickupDate is free text while CollectionPickupDate below is a DateTime; nothing in this
    ''' class keeps the two in step or parses one into the other.
    ''' </summary>
    Public Property PickupDate As String
    Public Property CollectionPickupDate As DateTime
    ''' <summary>
    ''' These times are stored as strings with no format check, so any parsing or comparison happens
    ''' in the code that reads them.
    ''' </summary>
    Public Property PickupReadyTime As String
    Public Property PickupLatestTime As String
    Public Property Vehicle As String
    ''' <summary>
    ''' Decimal keeps currency amounts exact under addition and comparison; it is 0 when unset,
    ''' which cannot be told apart from a real zero amount.
    ''' </summary>
    Public Property CashAmount As Decimal
    Public Property Currency As String
    Public Property WeightUnit As String
    Public Property DimensionsUnit As String
    ''' <summary>
    ''' As a Byte this holds only 0 to 255, and VB's default checked conversions throw
    ''' OverflowException for values outside that range.
    ''' </summary>
    Public Property CollectionStatus As Byte
    Public Property Reference As String
    Public Property Reference2 As String
    Public Property CourierID As Integer
    Public Property CourierName As String
    ''' <summary>
    ''' These stay without a value (HasValue False) until assigned, and reading .Value while unset
    ''' throws InvalidOperationException, so check HasValue or use GetValueOrDefault.
    ''' </summary>
    Public Property AssignDate As Nullable(Of DateTime)
    Public Property RelayDate As Nullable(Of DateTime)
    Public Property CollectedDate As Nullable(Of DateTime)
    Public Property Dispatcher As Nullable(Of Integer)
    Public Property Reminder As String
    Public Property ConfirmationRequired As Boolean
    Public Property ConfirmationReason As String
    Public Property CreatedBy As String
    Public Property TS As DateTime
    Public Property ModifiedBy As String
    Public Property ModifiedDate As DateTime
    Public Property tempreadytime As String
    Public Property templatesttime As String
    Public Property CashLead As Boolean
    Public Property SourceID As Nullable(Of Integer)
    Public Property LastCourierID As Nullable(Of Integer)
    Public Property CancelReason As String
    Public Property PaymentType As String
    Public Property BillingName As String
    Public Property BillingContact As String
    Public Property CollectedEntryDate As Nullable(Of DateTime)
    Public Property TeamName As String
    Public Property Reminder2 As String
    Public Property CollectionComments As String
    Public Property Mobile As String
    Public Property Type As Byte
    Public Property ProductGroup As String
    Public Property ProductType As String
    Public Property Party As Byte
    Public Property OriginalCollectionGUID As Nullable(Of Guid)
    Public Property Pieces As Nullable(Of Integer)
    ''' <summary>
    ''' Double can introduce rounding in stored weights and volumes, unlike the Decimal amount
    ''' fields.
    ''' </summary>
    Public Property Weight As Nullable(Of Double)
    Public Property Cube As Nullable(Of Double)
    Public Property SourceDescription As String
    Public Property ReasonCode As String
    Public Property ReasonDescription As String
    Public Property ReasonCategory As String
    ''' <summary>
    ''' Nullable(Of Boolean) gives three states: True, False and unknown.
    ''' </summary>
    Public Property IsLateRelay As Nullable(Of Boolean)
    Public Property IsLateComplete As Nullable(Of Boolean)
    Public Property IsLateAssign As Nullable(Of Boolean)
    Public Property PickupLocationCode As String
    Public Property VehicleType As String
    Public Property CourierPhoneMobile As String
    Public Property SubCategoryID As Nullable(Of Integer)
    ''' <summary>
    ''' This list is never created here, so it is Nothing until assigned and must be checked before
    ''' iterating or adding.
    ''' </summary>
    Public Property CollectionHistories As List(Of CollectionHistoryRecord)
    Public Property HAWB As String
    Public Property ShipmentCount As Nullable(Of Integer)
    Public Property CollectionType As Nullable(Of Byte)
    ''' <summary>
    ''' Coordinates have no range validation in this class.
    ''' </summary>
    Public Property AddressLatitude As Nullable(Of Decimal)
    Public Property AddressLongitude As Nullable(Of Decimal)
    Public Property OrderProductType As Integer
    Public Property DispatcherName As String
    ''' <summary>
    ''' Unlike the IsLate flags above, this plain Boolean has no unknown state and defaults to
    ''' False.
    ''' </summary>
    Public Property NearToFail As Boolean
    Public Property FirstPickupDate As Nullable(Of DateTime)
    Public Property AgingDays As Nullable(Of Integer)
    Public Property IsRestricted As Nullable(Of Boolean)
    Public Property LastCourierName As String
End Class
