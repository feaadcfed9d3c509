''' <summary>
''' Holds one consolidation-style record as a bag of mutable properties, each backed by a private
''' field that its getter returns and its setter overwrites with no validation, conversion or side
''' effect. The fields come in three kinds: Strings, nullable value types that can record the
''' absence of a value as Nothing, and plain value types that always hold a value and fall back to
''' their type default when never assigned. Related Shipment objects sit in a HashSet created
''' together with each instance. No member calls another, so properties can be set and read in any
''' order, and nothing synchronizes access across threads.
''' </summary>
Public Class Consol

    ''' <summary>
    ''' Every String field, this one included, starts as Nothing rather than an empty string, so
    ''' calling a string method such as Trim on an unassigned value throws NullReferenceException.
    ''' The setter accepts Nothing, empty text or text of any length alike.
    ''' </summary>
    Private _AccountingInfo As String

    Public Property AccountingInfo() As String
        Get
            Return _AccountingInfo
        End Get
        Set(value As String)
            _AccountingInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Single keeps about seven significant digits, so 12345678.9 reads back as 12345679. Unlike
    ''' the nullable numeric fields further down, this weight cannot record "no value", and a weight
    ''' never assigned reads as 0.
    ''' </summary>
    Private _ActualWeight As Single

    Public Property ActualWeight() As Single
        Get
            Return _ActualWeight
        End Get
        Set(value As Single)
            _ActualWeight = value
        End Set
    End Property

    ''' <summary>
    ''' Integer? keeps Nothing apart from 0, so callers can tell an unassigned value from an
    ''' explicit zero through HasValue. Reading .Value while the field is Nothing throws
    ''' InvalidOperationException.
    ''' </summary>
    Private _AlertingCompany As Integer?

    Public Property AlertingCompany() As Integer?
        Get
            Return _AlertingCompany
        End Get
        Set(value As Integer?)
            _AlertingCompany = value
        End Set
    End Property

    ''' <summary>
    ''' Boolean? has three states: True, False and Nothing. In Visual Basic, both If AsAgreed Then
    ''' and If AsAgreed = False Then skip their body when the value is Nothing, so neither test
    ''' alone detects the unset state.
    ''' </summary>
    Private _AsAgreed As Boolean?

    Public Property AsAgreed() As Boolean?
        Get
            Return _AsAgreed
        End Get
        Set(value As Boolean?)
            _AsAgreed = value
        End Set
    End Property

    Private _BookingReference As String

    Public Property BookingReference() As String
        Get
            Return _BookingReference
        End Get
        Set(value As String)
            _BookingReference = value
        End Set
    End Property

    ''' <summary>
    ''' Arithmetic on Single? propagates Nothing: with CarriageValue unset, CarriageValue + 5 is
    ''' Nothing rather than 5, and any comparison against it is Nothing as well, which an If treats
    ''' as False.
    ''' </summary>
    Private _CarriageValue As Single?

    Public Property CarriageValue() As Single?
        Get
            Return _CarriageValue
        End Get
        Set(value As Single?)
            _CarriageValue = value
        End Set
    End Property

    Private _CarrierCode As String

    Public Property CarrierCode() As String
        Get
            Return _CarrierCode
        End Get
        Set(value As String)
            _CarrierCode = value
        End Set
    End Property

    Private _CarrierName As String

    Public Property CarrierName() As String
        Get
            Return _CarrierName
        End Get
        Set(value As String)
            _CarrierName = value
        End Set
    End Property

    Private _CarrierNo As String

    Public Property CarrierNo() As String
        Get
            Return _CarrierNo
        End Get
        Set(value As String)
            _CarrierNo = value
        End Set
    End Property

    ''' <summary>
    ''' CloseDate is a plain Date and reads as Date.MinValue until assigned. CloseDate1, just below,
    ''' is nullable. The two are separate stores, so setting one never touches the other.
    ''' </summary>
    Private _CloseDate As Date

    Public Property CloseDate() As Date
        Get
            Return _CloseDate
        End Get
        Set(value As Date)
            _CloseDate = value
        End Set
    End Property

    ''' <summary>
    ''' Because this field is Date?, a comparison such as CloseDate1 &gt; someDate yields Nothing
    ''' when it is unset, and an If treats that result as False.
    ''' </summary>
    Private _CloseDate1 As Date?

    Public Property CloseDate1() As Date?
        Get
            Return _CloseDate1
        End Get
        Set(value As Date?)
            _CloseDate1 = value
        End Set
    End Property

    Private _CommodityDesc As String

    Public Property CommodityDesc() As String
        Get
            Return _CommodityDesc
        End Get
        Set(value As String)
            _CommodityDesc = value
        End Set
    End Property

    Private _ConsignmentAddress As String

    Public Property ConsignmentAddress() As String
        Get
            Return _ConsignmentAddress
        End Get
        Set(value As String)
            _ConsignmentAddress = value
        End Set
    End Property

    Private _ContainerNumber As String

    Public Property ContainerNumber() As String
        Get
            Return _ContainerNumber
        End Get
        Set(value As String)
            _ContainerNumber = value
        End Set
    End Property

    ''' <summary>
    ''' ContractFltGrpsID and ContractSupplierID are plain Integers that default to 0, so an
    ''' unassigned value cannot be told apart from an explicit 0. The setters also accept negative
    ''' numbers.
    ''' </summary>
    Private _ContractFltGrpsID As Integer

    Public Property ContractFltGrpsID() As Integer
        Get
            Return _ContractFltGrpsID
        End Get
        Set(value As Integer)
            _ContractFltGrpsID = value
        End Set
    End Property

    Private _ContractSupplierID As Integer

    Public Property ContractSupplierID() As Integer
        Get
            Return _ContractSupplierID
        End Get
        Set(value As Integer)
            _ContractSupplierID = value
        End Set
    End Property

    Private _CreatedBy As String

    Public Property CreatedBy() As String
        Get
            Return _CreatedBy
        End Get
        Set(value As String)
            _CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The class never stamps CreatedDate or ModifiedDate itself. Each holds whatever is assigned,
    ''' or Date.MinValue if nothing is, and the stored Kind (local, UTC or unspecified) is kept
    ''' exactly as given.
    ''' </summary>
    Private _CreatedDate As Date

    Public Property CreatedDate() As Date
        Get
            Return _CreatedDate
        End Get
        Set(value As Date)
            _CreatedDate = value
        End Set
    End Property

    Private _CurrencyCode As String

    Public Property CurrencyCode() As String
        Get
            Return _CurrencyCode
        End Get
        Set(value As String)
            _CurrencyCode = value
        End Set
    End Property

    Private _CustomReference As String

    Public Property CustomReference() As String
        Get
            Return _CustomReference
        End Get
        Set(value As String)
            _CustomReference = value
        End Set
    End Property

    Private _CustomsValue As Single?

    Public Property CustomsValue() As Single?
        Get
            Return _CustomsValue
        End Get
        Set(value As Single?)
            _CustomsValue = value
        End Set
    End Property

    Private _DestCompany As Integer?

    Public Property DestCompany() As Integer?
        Get
            Return _DestCompany
        End Get
        Set(value As Integer?)
            _DestCompany = value
        End Set
    End Property

    Private _DestPort As String

    Public Property DestPort() As String
        Get
            Return _DestPort
        End Get
        Set(value As String)
            _DestPort = value
        End Set
    End Property

    ''' <summary>
    ''' DestinationBranch is a plain Integer while DestCompany above is Integer?, so an unset branch
    ''' reads as 0 but an unset company reads as Nothing. Code that handles both must test them
    ''' differently.
    ''' </summary>
    Private _DestinationBranch As Integer

    Public Property DestinationBranch() As Integer
        Get
            Return _DestinationBranch
        End Get
        Set(value As Integer)
            _DestinationBranch = value
        End Set
    End Property

    Private _Dimensions As Single?

    Public Property Dimensions() As Single?
        Get
            Return _Dimensions
        End Get
        Set(value As Single?)
            _Dimensions = value
        End Set
    End Property

    ''' <summary>
    ''' As a plain Boolean, DTC defaults to False and cannot express "unknown", unlike the Boolean?
    ''' fields in this class.
    ''' </summary>
    Private _DTC As Boolean

    Public Property DTC() As Boolean
        Get
            Return _DTC
        End Get
        Set(value As Boolean)
            _DTC = value
        End Set
    End Property

    Private _ErrDescription As String

    Public Property ErrDescription() As String
        Get
            Return _ErrDescription
        End Get
        Set(value As String)
            _ErrDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Multiplying two Single? values gives a Single? result: GoodsValue 100 times ExchangeRate
    ''' 1.25 gives 125, but if either operand is Nothing the product is Nothing.
    ''' </summary>
    Private _ExchangeRate As Single?

    Public Property ExchangeRate() As Single?
        Get
            Return _ExchangeRate
        End Get
        Set(value As Single?)
            _ExchangeRate = value
        End Set
    End Property

    ''' <summary>
    ''' The Flt1, Flt2 and Flt3 properties form parallel groups. The first two groups each have AL,
    ''' ETA, ETD, No and Via, and the third has the same set without Via. Each property is stored
    ''' separately, and the class enforces no link between groups.
    ''' </summary>
    Private _Flt1AL As String

    Public Property Flt1AL() As String
        Get
            Return _Flt1AL
        End Get
        Set(value As String)
            _Flt1AL = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here checks that Flt1ETA falls after Flt1ETD. Either one may be set, left as Nothing
    ''' or put in any order relative to the other.
    ''' </summary>
    Private _Flt1ETA As Date?

    Public Property Flt1ETA() As Date?
        Get
            Return _Flt1ETA
        End Get
        Set(value As Date?)
            _Flt1ETA = value
        End Set
    End Property

    Private _Flt1ETD As Date?

    Public Property Flt1ETD() As Date?
        Get
            Return _Flt1ETD
        End Get
        Set(value As Date?)
            _Flt1ETD = value
        End Set
    End Property

    Private _Flt1No As String

    Public Property Flt1No() As String
        Get
            Return _Flt1No
        End Get
        Set(value As String)
            _Flt1No = value
        End Set
    End Property

    Private _Flt1Via As String

    Public Property Flt1Via() As String
        Get
            Return _Flt1Via
        End Get
        Set(value As String)
            _Flt1Via = value
        End Set
    End Property

    Private _Flt2AL As String

    Public Property Flt2AL() As String
        Get
            Return _Flt2AL
        End Get
        Set(value As String)
            _Flt2AL = value
        End Set
    End Property

    Private _Flt2ETA As Date?

    Public Property Flt2ETA() As Date?
        Get
            Return _Flt2ETA
        End Get
        Set(value As Date?)
            _Flt2ETA = value
        End Set
    End Property

    Private _Flt2ETD As Date?

    Public Property Flt2ETD() As Date?
        Get
            Return _Flt2ETD
        End Get
        Set(value As Date?)
            _Flt2ETD = value
        End Set
    End Property

    Private _Flt2No As String

    Public Property Flt2No() As String
        Get
            Return _Flt2No
        End Get
        Set(value As String)
            _Flt2No = value
        End Set
    End Property

    Private _Flt2Via As String

    Public Property Flt2Via() As String
        Get
            Return _Flt2Via
        End Get
        Set(value As String)
            _Flt2Via = value
        End Set
    End Property

    ''' <summary>
    ''' The Flt3 group stores its values just as the first two groups do, except that it has no Via
    ''' property.
    ''' </summary>
    Private _Flt3AL As String

    Public Property Flt3AL() As String
        Get
            Return _Flt3AL
        End Get
        Set(value As String)
            _Flt3AL = value
        End Set
    End Property

    Private _Flt3ETA As Date?

    Public Property Flt3ETA() As Date?
        Get
            Return _Flt3ETA
        End Get
        Set(value As Date?)
            _Flt3ETA = value
        End Set
    End Property

    Private _Flt3ETD As Date?

    Public Property Flt3ETD() As Date?
        Get
            Return _Flt3ETD
        End Get
        Set(value As Date?)
            _Flt3ETD = value
        End Set
    End Property

    Private _Flt3No As String

    Public Property Flt3No() As String
        Get
            Return _Flt3No
        End Get
        Set(value As String)
            _Flt3No = value
        End Set
    End Property

    Private _GoodsValue As Single?

    Public Property GoodsValue() As Single?
        Get
            Return _GoodsValue
        End Get
        Set(value As Single?)
            _GoodsValue = value
        End Set
    End Property

    ''' <summary>
    ''' GrossWeight, ActualWeight and TTCWeight are three independent Single values. Changing one
    ''' never recalculates or checks the others, so any consistency between them depends entirely on
    ''' the code that assigns them.
    ''' </summary>
    Private _GrossWeight As Single

    Public Property GrossWeight() As Single
        Get
            Return _GrossWeight
        End Get
        Set(value As Single)
            _GrossWeight = value
        End Set
    End Property

    ''' <summary>
    ''' A Guid field defaults to Guid.Empty, and the class assigns no new value on construction. A
    ''' GUID never set therefore reads as all zeros and cannot be told from a deliberately empty
    ''' one.
    ''' </summary>
    Private _GUID As Guid

    Public Property GUID() As Guid
        Get
            Return _GUID
        End Get
        Set(value As Guid)
            _GUID = value
        End Set
    End Property

    ''' <summary>
    ''' GUILocked and Locked are separate flags, and setting either leaves the other unchanged.
    ''' </summary>
    Private _GUILocked As Boolean

    Public Property GUILocked() As Boolean
        Get
            Return _GUILocked
        End Get
        Set(value As Boolean)
            _GUILocked = value
        End Set
    End Property

    Private _HandlingInfo As String

    Public Property HandlingInfo() As String
        Get
            Return _HandlingInfo
        End Get
        Set(value As String)
            _HandlingInfo = value
        End Set
    End Property

    Private _Hazardous As Boolean?

    Public Property Hazardous() As Boolean?
        Get
            Return _Hazardous
        End Get
        Set(value As Boolean?)
            _Hazardous = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike SourceID or SRRID, ID is Integer?, so an instance whose ID was never assigned reads
    ''' as Nothing rather than 0.
    ''' </summary>
    Private _ID As Integer?

    Public Property ID() As Integer?
        Get
            Return _ID
        End Get
        Set(value As Integer?)
            _ID = value
        End Set
    End Property

    Private _IndividualContainerNo As String

    Public Property IndividualContainerNo() As String
        Get
            Return _IndividualContainerNo
        End Get
        Set(value As String)
            _IndividualContainerNo = value
        End Set
    End Property

    Private _InsuranceValue As Single?

    Public Property InsuranceValue() As Single?
        Get
            Return _InsuranceValue
        End Get
        Set(value As Single?)
            _InsuranceValue = value
        End Set
    End Property

    Private _IssuingPlace As String

    Public Property IssuingPlace() As String
        Get
            Return _IssuingPlace
        End Get
        Set(value As String)
            _IssuingPlace = value
        End Set
    End Property

    Private _IssuingAgentName As String

    Public Property IssuingAgentName() As String
        Get
            Return _IssuingAgentName
        End Get
        Set(value As String)
            _IssuingAgentName = value
        End Set
    End Property

    Private _IssuingAgentSignature As String

    Public Property IssuingAgentSignature() As String
        Get
            Return _IssuingAgentSignature
        End Get
        Set(value As String)
            _IssuingAgentSignature = value
        End Set
    End Property

    Private _IssuingDate As Date?

    Public Property IssuingDate() As Date?
        Get
            Return _IssuingDate
        End Get
        Set(value As Date?)
            _IssuingDate = value
        End Set
    End Property

    Private _Locked As Boolean

    Public Property Locked() As Boolean
        Get
            Return _Locked
        End Get
        Set(value As Boolean)
            _Locked = value
        End Set
    End Property

    Private _MarksAndNumbers As String

    Public Property MarksAndNumbers() As String
        Get
            Return _MarksAndNumbers
        End Get
        Set(value As String)
            _MarksAndNumbers = value
        End Set
    End Property

    Private _MAWBNo As String

    Public Property MAWBNo() As String
        Get
            Return _MAWBNo
        End Get
        Set(value As String)
            _MAWBNo = value
        End Set
    End Property

    Private _MAWBSub As String

    Public Property MAWBSub() As String
        Get
            Return _MAWBSub
        End Get
        Set(value As String)
            _MAWBSub = value
        End Set
    End Property

    Private _ModifiedBy As String

    Public Property ModifiedBy() As String
        Get
            Return _ModifiedBy
        End Get
        Set(value As String)
            _ModifiedBy = value
        End Set
    End Property

    Private _ModifiedDate As Date

    Public Property ModifiedDate() As Date
        Get
            Return _ModifiedDate
        End Get
        Set(value As Date)
            _ModifiedDate = value
        End Set
    End Property

    Private _MOT As String

    Public Property MOT() As String
        Get
            Return _MOT
        End Get
        Set(value As String)
            _MOT = value
        End Set
    End Property

    ''' <summary>
    ''' NoBBags and NoMBags are plain Integers that default to 0, and their setters do not reject
    ''' negative counts.
    ''' </summary>
    Private _NoBBags As Integer

    Public Property NoBBags() As Integer
        Get
            Return _NoBBags
        End Get
        Set(value As Integer)
            _NoBBags = value
        End Set
    End Property

    Private _NoMBags As Integer

    Public Property NoMBags() As Integer
        Get
            Return _NoMBags
        End Get
        Set(value As Integer)
            _NoMBags = value
        End Set
    End Property

    Private _Notes As String

    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(value As String)
            _Notes = value
        End Set
    End Property

    ''' <summary>
    ''' NumberOfOriginals is stored as text, so "3", "three" and an empty string are all accepted.
    ''' Any numeric use requires the reader to parse the value first.
    ''' </summary>
    Private _NumberOfOriginals As String

    Public Property NumberOfOriginals() As String
        Get
            Return _NumberOfOriginals
        End Get
        Set(value As String)
            _NumberOfOriginals = value
        End Set
    End Property

    Private _OriginCompany As Integer?

    Public Property OriginCompany() As Integer?
        Get
            Return _OriginCompany
        End Get
        Set(value As Integer?)
            _OriginCompany = value
        End Set
    End Property

    Private _OriginPort As String

    Public Property OriginPort() As String
        Get
            Return _OriginPort
        End Get
        Set(value As String)
            _OriginPort = value
        End Set
    End Property

    ''' <summary>
    ''' OriginBranch reads as 0 when unset, while OriginCompany, declared above as Integer?, reads
    ''' as Nothing. The same pattern holds for the destination pair.
    ''' </summary>
    Private _OriginBranch As Integer

    Public Property OriginBranch() As Integer
        Get
            Return _OriginBranch
        End Get
        Set(value As Integer)
            _OriginBranch = value
        End Set
    End Property

    Private _OriginCompanyAddress As String

    Public Property OriginCompanyAddress() As String
        Get
            Return _OriginCompanyAddress
        End Get
        Set(value As String)
            _OriginCompanyAddress = value
        End Set
    End Property

    Private _OtherChargesText As String

    Public Property OtherChargesText() As String
        Get
            Return _OtherChargesText
        End Get
        Set(value As String)
            _OtherChargesText = value
        End Set
    End Property

    ''' <summary>
    ''' OthersPPD and WtValPPD are both Boolean?. A caller that needs a definite answer has to
    ''' choose how to treat Nothing, for example with OthersPPD.GetValueOrDefault(), which returns
    ''' False.
    ''' </summary>
    Private _OthersPPD As Boolean?

    Public Property OthersPPD() As Boolean?
        Get
            Return _OthersPPD
        End Get
        Set(value As Boolean?)
            _OthersPPD = value
        End Set
    End Property

    Private _PayMethod As String

    Public Property PayMethod() As String
        Get
            Return _PayMethod
        End Get
        Set(value As String)
            _PayMethod = value
        End Set
    End Property

    Private _Perishable As Boolean?

    Public Property Perishable() As Boolean?
        Get
            Return _Perishable
        End Get
        Set(value As Boolean?)
            _Perishable = value
        End Set
    End Property

    Private _PlaceOfDelivery As String

    Public Property PlaceOfDelivery() As String
        Get
            Return _PlaceOfDelivery
        End Get
        Set(value As String)
            _PlaceOfDelivery = value
        End Set
    End Property

    Private _PlaceOfReceipt As String

    Public Property PlaceOfReceipt() As String
        Get
            Return _PlaceOfReceipt
        End Get
        Set(value As String)
            _PlaceOfReceipt = value
        End Set
    End Property

    Private _PortOfDischarge As String

    Public Property PortOfDischarge() As String
        Get
            Return _PortOfDischarge
        End Get
        Set(value As String)
            _PortOfDischarge = value
        End Set
    End Property

    Private _PortOfLoading As String

    Public Property PortOfLoading() As String
        Get
            Return _PortOfLoading
        End Get
        Set(value As String)
            _PortOfLoading = value
        End Set
    End Property

    Private _PreCarriageBy As String

    Public Property PreCarriageBy() As String
        Get
            Return _PreCarriageBy
        End Get
        Set(value As String)
            _PreCarriageBy = value
        End Set
    End Property

    Private _ProductGroup As String

    Public Property ProductGroup() As String
        Get
            Return _ProductGroup
        End Get
        Set(value As String)
            _ProductGroup = value
        End Set
    End Property

    ''' <summary>
    ''' ProductGroup and ProductGroup1 are two separate strings, and assigning one leaves the other
    ''' as it was.
    ''' </summary>
    Private _ProductGroup1 As String

    Public Property ProductGroup1() As String
        Get
            Return _ProductGroup1
        End Get
        Set(value As String)
            _ProductGroup1 = value
        End Set
    End Property

    Private _ProductType As String

    Public Property ProductType() As String
        Get
            Return _ProductType
        End Get
        Set(value As String)
            _ProductType = value
        End Set
    End Property

    Private _RecoveryNotRequired As Boolean

    Public Property RecoveryNotRequired() As Boolean
        Get
            Return _RecoveryNotRequired
        End Get
        Set(value As Boolean)
            _RecoveryNotRequired = value
        End Set
    End Property

    Private _Reference1 As String

    Public Property Reference1() As String
        Get
            Return _Reference1
        End Get
        Set(value As String)
            _Reference1 = value
        End Set
    End Property

    Private _Remarks As String

    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(value As String)
            _Remarks = value
        End Set
    End Property

    Private _SealNo As String

    Public Property SealNo() As String
        Get
            Return _SealNo
        End Get
        Set(value As String)
            _SealNo = value
        End Set
    End Property

    Private _Signatory As String

    Public Property Signatory() As String
        Get
            Return _Signatory
        End Get
        Set(value As String)
            _Signatory = value
        End Set
    End Property

    ''' <summary>
    ''' SourceID, SRRID and Status are plain Integers that default to 0. Status accepts any Integer
    ''' value, because this class defines no set of allowed values.
    ''' </summary>
    Private _SourceID As Integer

    Public Property SourceID() As Integer
        Get
            Return _SourceID
        End Get
        Set(value As Integer)
            _SourceID = value
        End Set
    End Property

    Private _SRRID As Integer

    Public Property SRRID() As Integer
        Get
            Return _SRRID
        End Get
        Set(value As Integer)
            _SRRID = value
        End Set
    End Property

    Private _Status As Integer

    Public Property Status() As Integer
        Get
            Return _Status
        End Get
        Set(value As Integer)
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' TTCPieces, TTCUnit and TTCWeight are stored independently. TTCUnit is free text, and nothing
    ''' ties it to the number held in TTCWeight.
    ''' </summary>
    Private _TTCPieces As Integer

    Public Property TTCPieces() As Integer
        Get
            Return _TTCPieces
        End Get
        Set(value As Integer)
            _TTCPieces = value
        End Set
    End Property

    Private _TTCUnit As String

    Public Property TTCUnit() As String
        Get
            Return _TTCUnit
        End Get
        Set(value As String)
            _TTCUnit = value
        End Set
    End Property

    Private _TTCWeight As Single

    Public Property TTCWeight() As Single
        Get
            Return _TTCWeight
        End Get
        Set(value As Single)
            _TTCWeight = value
        End Set
    End Property

    ''' <summary>
    ''' As a Guid?, VehicleGUID separates "not set" (Nothing) from Guid.Empty, which the plain GUID
    ''' property above cannot do.
    ''' </summary>
    Private _VehicleGUID As Guid?

    Public Property VehicleGUID() As Guid?
        Get
            Return _VehicleGUID
        End Get
        Set(value As Guid?)
            _VehicleGUID = value
        End Set
    End Property

    Private _Vessel As String

    Public Property Vessel() As String
        Get
            Return _Vessel
        End Get
        Set(value As String)
            _Vessel = value
        End Set
    End Property

    Private _WtValPPD As Boolean?

    Public Property WtValPPD() As Boolean?
        Get
            Return _WtValPPD
        End Get
        Set(value As Boolean?)
            _WtValPPD = value
        End Set
    End Property

    ''' <summary>
    ''' The codes are kept as a single String. The class does no splitting, trimming or validation
    ''' of individual codes.
    ''' </summary>
    Private _SpecialHandlingCodes As String

    Public Property SpecialHandlingCodes() As String
        Get
            Return _SpecialHandlingCodes
        End Get
        Set(value As String)
            _SpecialHandlingCodes = value
        End Set
    End Property

    ''' <summary>
    ''' The set is created by the field initializer, so each Consol starts with its own empty
    ''' HashSet and Add works without any setup. Duplicates are decided by Shipment's Equals and
    ''' GetHashCode: Add returns False and stores nothing when an equal item is already present.
    ''' Enumeration order is not guaranteed.
    ''' </summary>
    Private _Shipments As New HashSet(Of Shipment)

    ''' <summary>
    ''' The getter returns the live set, not a copy, so adding or removing through the returned
    ''' reference changes this object's contents directly.
    ''' </summary>
    Public Property Shipments() As HashSet(Of Shipment)
        Get
            Return _Shipments
        End Get
        Set(value As HashSet(Of Shipment))
            ' The setter stores the reference it is given, so the caller and this object then
            ' share one set. Assigning Nothing leaves Shipments as Nothing, and later calls such
            ' as Shipments.Add then throw NullReferenceException.
            _Shipments = value
        End Set
    End Property
End Class
