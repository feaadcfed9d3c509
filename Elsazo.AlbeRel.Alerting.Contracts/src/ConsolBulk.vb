''' <summary>
''' Holds one record of shipment data as plain state, with no behaviour of its own. Each public
''' property reads or writes exactly one private backing field of the same name, and none of the
''' setters validates, converts or cross-checks anything. Any rules about ranges, required values or
''' consistency between related members must therefore be enforced by the code that fills or reads
''' the object. The properties can be set in any order, and no member depends on another's value.
''' Since no constructor is declared, the compiler supplies a public parameterless one, so every
''' field starts at its type's default until a caller assigns it.
''' </summary>
Public Class ConsolBulk
    ''' <summary>
    ''' String fields start as Nothing, not as empty strings, so readers must handle Nothing for any
    ''' string property that was never set.
    ''' </summary>
    Private _AccountingInfo As String
    ''' <summary>
    ''' Single holds about seven significant digits. A weight such as 16777217 is stored as
    ''' 16777216, and 12345.678 reads back close to 12345.68, so exact decimal round-trips are not
    ''' guaranteed.
    ''' </summary>
    Private _ActualWeight As Single
    ''' <summary>
    ''' A Nullable field can tell "not supplied" (Nothing, HasValue False) apart from a real zero or
    ''' False. The plain Integer, Single, Boolean and Date fields cannot make that distinction.
    ''' </summary>
    Private _AlertingCompany As System.Nullable(Of Integer)
    ''' <summary>
    ''' Nullable(Of Boolean) has three states. In a VB If statement a Nothing value is treated like
    ''' False, so `If AsAgreed Then` skips the block both when the value is False and when it was
    ''' never set.
    ''' </summary>
    Private _AsAgreed As System.Nullable(Of Boolean)
    Private _BookingReference As String
    Private _CarriageValue As System.Nullable(Of Single)
    Private _CarrierCode As String
    Private _CarrierName As String
    Private _CarrierNo As String
    ''' <summary>
    ''' CloseDate is a plain Date, and CloseDate1 below is a Nullable Date. The two are separate
    ''' fields with no link, so setting one leaves the other unchanged. An unset CloseDate reads as
    ''' Date.MinValue (1/1/0001 00:00:00), not as Nothing.
    ''' </summary>
    Private _CloseDate As Date
    Private _CloseDate1 As System.Nullable(Of Date)
    Private _CommodityDesc As String
    Private _ConsignmentAddress As String
    Private _ContainerNumber As String
    ''' <summary>
    ''' Plain Integer IDs default to 0, so a consumer cannot tell an unset ContractFltGrpsID or
    ''' ContractSupplierID from an explicit 0 unless 0 is reserved by the caller.
    ''' </summary>
    Private _ContractFltGrpsID As Integer
    Private _ContractSupplierID As Integer
    Private _CreatedBy As String
    Private _CreatedDate As Date
    Private _CurrencyCode As String
    Private _CustomReference As String
    Private _CustomsValue As System.Nullable(Of Single)
    Private _DestCompany As System.Nullable(Of Integer)
    Private _DestPort As String
    ''' <summary>
    ''' DestinationBranch and OriginBranch are non-nullable Integers, unlike DestCompany and
    ''' OriginCompany, which are Nullable. A branch that was never assigned reads as 0.
    ''' </summary>
    Private _DestinationBranch As Integer
    Private _Dimensions As System.Nullable(Of Single)
    ''' <summary>
    ''' DTC defaults to False, so an object built without setting it reports False, not "unknown".
    ''' </summary>
    Private _DTC As Boolean
    Private _ErrDescription As String
    Private _ExchangeRate As System.Nullable(Of Single)
    ''' <summary>
    ''' Flight legs are held as parallel groups of fields, Flt1*, Flt2* and Flt3*. Legs one and two
    ''' each have AL, ETA, ETD, No and Via members, while leg three has AL, ETA, ETD and No but no
    ''' Via member. Code that loops over the legs must handle the third group separately.
    ''' </summary>
    Private _Flt1AL As String
    ''' <summary>
    ''' ETA and ETD are independent Nullable Dates. Nothing enforces that departure precedes arrival
    ''' or that a later leg follows an earlier one, so any combination, including one with only ETA
    ''' set, is accepted.
    ''' </summary>
    Private _Flt1ETA As System.Nullable(Of Date)
    Private _Flt1ETD As System.Nullable(Of Date)
    Private _Flt1No As String
    Private _Flt1Via As String
    Private _Flt2AL As String
    Private _Flt2ETA As System.Nullable(Of Date)
    Private _Flt2ETD As System.Nullable(Of Date)
    Private _Flt2No As String
    Private _Flt2Via As String
    Private _Flt3AL As String
    Private _Flt3ETA As System.Nullable(Of Date)
    Private _Flt3ETD As System.Nullable(Of Date)
    Private _Flt3No As String
    ''' <summary>
    ''' The monetary Nullable Singles share the seven-digit precision limit. VB arithmetic on a
    ''' Nullable with no value yields Nothing, so GoodsValue = 100 multiplied by an ExchangeRate of
    ''' Nothing gives Nothing, not 0 or 100.
    ''' </summary>
    Private _GoodsValue As System.Nullable(Of Single)
    Private _GrossWeight As Single
    ''' <summary>
    ''' System.Guid is a value type, so this field defaults to Guid.Empty (all zeros) rather than
    ''' Nothing, and each assignment copies the value. VehicleGUID is Nullable instead, so it can be
    ''' left as Nothing.
    ''' </summary>
    Private _GUID As System.Guid
    ''' <summary>
    ''' GUILocked and Locked are two unrelated Boolean flags. Setting one does not change the other,
    ''' and neither flag stops any setter from changing the object's data.
    ''' </summary>
    Private _GUILocked As Boolean
    Private _HandlingInfo As String
    Private _Hazardous As System.Nullable(Of Boolean)
    ''' <summary>
    ''' ID is Nullable while SourceID and SRRID are plain Integers. A record whose ID has not yet
    ''' been assigned reads as Nothing, which is distinct from 0.
    ''' </summary>
    Private _ID As System.Nullable(Of Integer)
    Private _IndividualContainerNo As String
    Private _InsuranceValue As System.Nullable(Of Single)
    Private _IssuingPlace As String
    Private _IssuingAgentName As String
    Private _IssuingAgentSignature As String
    Private _IssuingDate As System.Nullable(Of Date)
    Private _Locked As Boolean
    Private _MarksAndNumbers As String
    Private _MAWBNo As String
    Private _MAWBSub As String
    Private _ModifiedBy As String
    Private _ModifiedDate As Date
    Private _MOT As String
    ''' <summary>
    ''' The bag counts are signed Integers with no lower bound, so a negative value passed to a
    ''' setter is stored unchanged.
    ''' </summary>
    Private _NoBBags As Integer
    Private _NoMBags As Integer
    Private _Notes As String
    ''' <summary>
    ''' NumberOfOriginals is stored as a String, so it can hold non-numeric text and no numeric
    ''' range check applies.
    ''' </summary>
    Private _NumberOfOriginals As String
    Private _OriginCompany As System.Nullable(Of Integer)
    Private _OriginPort As String
    Private _OriginBranch As Integer
    Private _OriginCompanyAddress As String
    Private _OtherChargesText As String
    Private _OthersPPD As System.Nullable(Of Boolean)
    Private _PayMethod As String
    Private _Perishable As System.Nullable(Of Boolean)
    Private _PlaceOfDelivery As String
    Private _PlaceOfReceipt As String
    Private _PortOfDischarge As String
    Private _PortOfLoading As String
    Private _PreCarriageBy As String
    Private _ProductGroup As String
    ''' <summary>
    ''' ProductGroup1 is a separate field from ProductGroup. Writing either one leaves the other as
    ''' it was.
    ''' </summary>
    Private _ProductGroup1 As String
    Private _ProductType As String
    Private _RecoveryNotRequired As Boolean
    Private _Reference1 As String
    Private _Remarks As String
    Private _SealNo As String
    Private _Signatory As String
    Private _SourceID As Integer
    Private _SRRID As Integer
    ''' <summary>
    ''' Status is a bare Integer. No set of allowed values is defined or checked in this class, so
    ''' any Integer is accepted.
    ''' </summary>
    Private _Status As Integer
    ''' <summary>
    ''' TTCPieces, TTCUnit and TTCWeight are stored independently. No unit conversion is applied to
    ''' TTCWeight when TTCUnit changes.
    ''' </summary>
    Private _TTCPieces As Integer
    Private _TTCUnit As String
    Private _TTCWeight As Single
    Private _VehicleGUID As System.Nullable(Of System.Guid)
    Private _Vessel As String
    Private _WtValPPD As System.Nullable(Of Boolean)

    ''' <summary>
    ''' Property declarations without an access modifier are Public in a VB class. Every accessor in
    ''' this class is a direct pass-through to its backing field.
    ''' </summary>
    Property AccountingInfo() As String
        Get
            Return _AccountingInfo
        End Get
        Set(ByVal value As String)
            _AccountingInfo = value
        End Set
    End Property
    ''' <summary>
    ''' ActualWeight and GrossWeight are independent. The class never compares them, so a value
    ''' where one exceeds the other is stored as given.
    ''' </summary>
    Property ActualWeight() As Single
        Get
            Return _ActualWeight
        End Get
        Set(ByVal value As Single)
            _ActualWeight = value
        End Set
    End Property
    ''' <summary>
    ''' Returning the Nullable as is lets callers test HasValue before reading Value. Reading Value
    ''' when it is Nothing raises InvalidOperationException.
    ''' </summary>
    Property AlertingCompany() As System.Nullable(Of Integer)
        Get
            Return _AlertingCompany
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _AlertingCompany = value
        End Set
    End Property
    Property AsAgreed() As System.Nullable(Of Boolean)
        Get
            Return _AsAgreed
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _AsAgreed = value
        End Set
    End Property
    Property BookingReference() As String
        Get
            Return _BookingReference
        End Get
        Set(ByVal value As String)
            _BookingReference = value
        End Set
    End Property
    Property CarriageValue() As System.Nullable(Of Single)
        Get
            Return _CarriageValue
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            _CarriageValue = value
        End Set
    End Property
    Property CarrierCode() As String
        Get
            Return _CarrierCode
        End Get
        Set(ByVal value As String)
            _CarrierCode = value
        End Set
    End Property
    Property CarrierName() As String
        Get
            Return _CarrierName
        End Get
        Set(ByVal value As String)
            _CarrierName = value
        End Set
    End Property
    Property CarrierNo() As String
        Get
            Return _CarrierNo
        End Get
        Set(ByVal value As String)
            _CarrierNo = value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns Date.MinValue until the setter is called. Callers that treat that value
    ''' as "no close date" depend on it never being stored on purpose.
    ''' </summary>
    Property CloseDate() As Date
        Get
            Return _CloseDate
        End Get
        Set(ByVal value As Date)
            _CloseDate = value
        End Set
    End Property
    Property CloseDate1() As System.Nullable(Of Date)
        Get
            Return _CloseDate1
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _CloseDate1 = value
        End Set
    End Property
    Property CommodityDesc() As String
        Get
            Return _CommodityDesc
        End Get
        Set(ByVal value As String)
            _CommodityDesc = value
        End Set
    End Property
    Property ConsignmentAddress() As String
        Get
            Return _ConsignmentAddress
        End Get
        Set(ByVal value As String)
            _ConsignmentAddress = value
        End Set
    End Property
    Property ContainerNumber() As String
        Get
            Return _ContainerNumber
        End Get
        Set(ByVal value As String)
            _ContainerNumber = value
        End Set
    End Property
    Property ContractFltGrpsID() As Integer
        Get
            Return _ContractFltGrpsID
        End Get
        Set(ByVal value As Integer)
            _ContractFltGrpsID = value
        End Set
    End Property
    Property ContractSupplierID() As Integer
        Get
            Return _ContractSupplierID
        End Get
        Set(ByVal value As Integer)
            _ContractSupplierID = value
        End Set
    End Property
    Property CreatedBy() As String
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As String)
            _CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedDate and ModifiedDate are not stamped automatically. They keep Date.MinValue unless
    ''' the caller assigns them, and the class does not keep them in order relative to each other.
    ''' </summary>
    Property CreatedDate() As Date
        Get
            Return _CreatedDate
        End Get
        Set(ByVal value As Date)
            _CreatedDate = value
        End Set
    End Property
    Property CurrencyCode() As String
        Get
            Return _CurrencyCode
        End Get
        Set(ByVal value As String)
            _CurrencyCode = value
        End Set
    End Property
    Property CustomReference() As String
        Get
            Return _CustomReference
        End Get
        Set(ByVal value As String)
            _CustomReference = value
        End Set
    End Property
    Property CustomsValue() As System.Nullable(Of Single)
        Get
            Return _CustomsValue
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            _CustomsValue = value
        End Set
    End Property
    Property DestCompany() As System.Nullable(Of Integer)
        Get
            Return _DestCompany
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _DestCompany = value
        End Set
    End Property
    Property DestPort() As String
        Get
            Return _DestPort
        End Get
        Set(ByVal value As String)
            _DestPort = value
        End Set
    End Property
    Property DestinationBranch() As Integer
        Get
            Return _DestinationBranch
        End Get
        Set(ByVal value As Integer)
            _DestinationBranch = value
        End Set
    End Property
    Property Dimensions() As System.Nullable(Of Single)
        Get
            Return _Dimensions
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            _Dimensions = value
        End Set
    End Property
    ''' <summary>
    ''' DTC is a plain Boolean property, so it cannot represent "unspecified"; compare with the
    ''' Nullable flags such as Hazardous.
    ''' </summary>
    Property DTC() As Boolean
        Get
            Return _DTC
        End Get
        Set(ByVal value As Boolean)
            _DTC = value
        End Set
    End Property
    Property ErrDescription() As String
        Get
            Return _ErrDescription
        End Get
        Set(ByVal value As String)
            _ErrDescription = value
        End Set
    End Property
    ''' <summary>
    ''' A rate of Nothing means none was supplied. Lifted multiplication then spreads Nothing into
    ''' any converted amount instead of silently using 0.
    ''' </summary>
    Property ExchangeRate() As System.Nullable(Of Single)
        Get
            Return _ExchangeRate
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            _ExchangeRate = value
        End Set
    End Property
    Property Flt1AL() As String
        Get
            Return _Flt1AL
        End Get
        Set(ByVal value As String)
            _Flt1AL = value
        End Set
    End Property
    ''' <summary>
    ''' The getter hands back the stored Nullable Date without conversion. No time-zone or Kind
    ''' adjustment is applied to the value.
    ''' </summary>
    Property Flt1ETA() As System.Nullable(Of Date)
        Get
            Return _Flt1ETA
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _Flt1ETA = value
        End Set
    End Property
    Property Flt1ETD() As System.Nullable(Of Date)
        Get
            Return _Flt1ETD
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _Flt1ETD = value
        End Set
    End Property
    Property Flt1No() As String
        Get
            Return _Flt1No
        End Get
        Set(ByVal value As String)
            _Flt1No = value
        End Set
    End Property
    Property Flt1Via() As String
        Get
            Return _Flt1Via
        End Get
        Set(ByVal value As String)
            _Flt1Via = value
        End Set
    End Property
    Property Flt2AL() As String
        Get
            Return _Flt2AL
        End Get
        Set(ByVal value As String)
            _Flt2AL = value
        End Set
    End Property
    Property Flt2ETA() As System.Nullable(Of Date)
        Get
            Return _Flt2ETA
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _Flt2ETA = value
        End Set
    End Property
    Property Flt2ETD() As System.Nullable(Of Date)
        Get
            Return _Flt2ETD
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _Flt2ETD = value
        End Set
    End Property
    Property Flt2No() As String
        Get
            Return _Flt2No
        End Get
        Set(ByVal value As String)
            _Flt2No = value
        End Set
    End Property
    Property Flt2Via() As String
        Get
            Return _Flt2Via
        End Get
        Set(ByVal value As String)
            _Flt2Via = value
        End Set
    End Property
    Property Flt3AL() As String
        Get
            Return _Flt3AL
        End Get
        Set(ByVal value As String)
            _Flt3AL = value
        End Set
    End Property
    Property Flt3ETA() As System.Nullable(Of Date)
        Get
            Return _Flt3ETA
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _Flt3ETA = value
        End Set
    End Property
    Property Flt3ETD() As System.Nullable(Of Date)
        Get
            Return _Flt3ETD
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _Flt3ETD = value
        End Set
    End Property
    Property Flt3No() As String
        Get
            Return _Flt3No
        End Get
        Set(ByVal value As String)
            _Flt3No = value
        End Set
    End Property
    Property GoodsValue() As System.Nullable(Of Single)
        Get
            Return _GoodsValue
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            _GoodsValue = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning a Double here narrows to Single. For example, 1234.56789 reads back close to
    ''' 1234.568.
    ''' </summary>
    Property GrossWeight() As Single
        Get
            Return _GrossWeight
        End Get
        Set(ByVal value As Single)
            _GrossWeight = value
        End Set
    End Property
    ''' <summary>
    ''' Qualifying the field with Me behaves exactly like the unqualified access used by the other
    ''' properties.
    ''' </summary>
    Property GUID() As System.Guid
        Get
            Return Me._GUID
        End Get
        Set(ByVal value As System.Guid)
            Me._GUID = value
        End Set
    End Property
    Property GUILocked() As Boolean
        Get
            Return _GUILocked
        End Get
        Set(ByVal value As Boolean)
            _GUILocked = value
        End Set
    End Property
    Property HandlingInfo() As String
        Get
            Return _HandlingInfo
        End Get
        Set(ByVal value As String)
            _HandlingInfo = value
        End Set
    End Property
    ''' <summary>
    ''' With three states, a consumer can tell "not hazardous" (False) apart from "not recorded"
    ''' (Nothing), as long as it checks HasValue instead of relying on If.
    ''' </summary>
    Property Hazardous() As System.Nullable(Of Boolean)
        Get
            Return _Hazardous
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _Hazardous = value
        End Set
    End Property
    ''' <summary>
    ''' ID of Nothing and ID of 0 are different states. Code that looks up records should test
    ''' HasValue rather than compare the value with 0.
    ''' </summary>
    Property ID() As System.Nullable(Of Integer)
        Get
            Return _ID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _ID = value
        End Set
    End Property
    Property IndividualContainerNo() As String
        Get
            Return _IndividualContainerNo
        End Get
        Set(ByVal value As String)
            _IndividualContainerNo = value
        End Set
    End Property
    Property InsuranceValue() As System.Nullable(Of Single)
        Get
            Return _InsuranceValue
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            _InsuranceValue = value
        End Set
    End Property
    Property IssuingPlace() As String
        Get
            Return _IssuingPlace
        End Get
        Set(ByVal value As String)
            _IssuingPlace = value
        End Set
    End Property
    Property IssuingAgentName() As String
        Get
            Return _IssuingAgentName
        End Get
        Set(ByVal value As String)
            _IssuingAgentName = value
        End Set
    End Property
    Property IssuingAgentSignature() As String
        Get
            Return _IssuingAgentSignature
        End Get
        Set(ByVal value As String)
            _IssuingAgentSignature = value
        End Set
    End Property
    Property IssuingDate() As System.Nullable(Of Date)
        Get
            Return _IssuingDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _IssuingDate = value
        End Set
    End Property
    ''' <summary>
    ''' Locked is only stored here. The setters throughout the class still accept changes while it
    ''' is True.
    ''' </summary>
    Property Locked() As Boolean
        Get
            Return _Locked
        End Get
        Set(ByVal value As Boolean)
            _Locked = value
        End Set
    End Property
    Property MarksAndNumbers() As String
        Get
            Return _MarksAndNumbers
        End Get
        Set(ByVal value As String)
            _MarksAndNumbers = value
        End Set
    End Property
    Property MAWBNo() As String
        Get
            Return _MAWBNo
        End Get
        Set(ByVal value As String)
            _MAWBNo = value
        End Set
    End Property
    Property MAWBSub() As String
        Get
            Return _MAWBSub
        End Get
        Set(ByVal value As String)
            _MAWBSub = value
        End Set
    End Property
    Property ModifiedBy() As String
        Get
            Return _ModifiedBy
        End Get
        Set(ByVal value As String)
            _ModifiedBy = value
        End Set
    End Property
    Property ModifiedDate() As Date
        Get
            Return _ModifiedDate
        End Get
        Set(ByVal value As Date)
            _ModifiedDate = value
        End Set
    End Property
    Property MOT() As String
        Get
            Return _MOT
        End Get
        Set(ByVal value As String)
            _MOT = value
        End Set
    End Property
    ''' <summary>
    ''' Any Integer is stored, including negatives and values near Integer.MaxValue. Summing NoBBags
    ''' and NoMBags for large values can overflow in the caller's arithmetic.
    ''' </summary>
    Property NoBBags() As Integer
        Get
            Return _NoBBags
        End Get
        Set(ByVal value As Integer)
            _NoBBags = value
        End Set
    End Property
    Property NoMBags() As Integer
        Get
            Return _NoMBags
        End Get
        Set(ByVal value As Integer)
            _NoMBags = value
        End Set
    End Property
    Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property
    Property NumberOfOriginals() As String
        Get
            Return _NumberOfOriginals
        End Get
        Set(ByVal value As String)
            _NumberOfOriginals = value
        End Set
    End Property
    Property OriginCompany() As System.Nullable(Of Integer)
        Get
            Return _OriginCompany
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            _OriginCompany = value
        End Set
    End Property
    Property OriginPort() As String
        Get
            Return _OriginPort
        End Get
        Set(ByVal value As String)
            _OriginPort = value
        End Set
    End Property
    Property OriginBranch() As Integer
        Get
            Return _OriginBranch
        End Get
        Set(ByVal value As Integer)
            _OriginBranch = value
        End Set
    End Property
    Property OriginCompanyAddress() As String
        Get
            Return _OriginCompanyAddress
        End Get
        Set(ByVal value As String)
            _OriginCompanyAddress = value
        End Set
    End Property
    Property OtherChargesText() As String
        Get
            Return _OtherChargesText
        End Get
        Set(ByVal value As String)
            _OtherChargesText = value
        End Set
    End Property
    Property OthersPPD() As System.Nullable(Of Boolean)
        Get
            Return _OthersPPD
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _OthersPPD = value
        End Set
    End Property
    Property PayMethod() As String
        Get
            Return _PayMethod
        End Get
        Set(ByVal value As String)
            _PayMethod = value
        End Set
    End Property
    Property Perishable() As System.Nullable(Of Boolean)
        Get
            Return _Perishable
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _Perishable = value
        End Set
    End Property
    Property PlaceOfDelivery() As String
        Get
            Return _PlaceOfDelivery
        End Get
        Set(ByVal value As String)
            _PlaceOfDelivery = value
        End Set
    End Property
    Property PlaceOfReceipt() As String
        Get
            Return _PlaceOfReceipt
        End Get
        Set(ByVal value As String)
            _PlaceOfReceipt = value
        End Set
    End Property
    Property PortOfDischarge() As String
        Get
            Return _PortOfDischarge
        End Get
        Set(ByVal value As String)
            _PortOfDischarge = value
        End Set
    End Property
    Property PortOfLoading() As String
        Get
            Return _PortOfLoading
        End Get
        Set(ByVal value As String)
            _PortOfLoading = value
        End Set
    End Property
    Property PreCarriageBy() As String
        Get
            Return _PreCarriageBy
        End Get
        Set(ByVal value As String)
            _PreCarriageBy = value
        End Set
    End Property
    Property ProductGroup() As String
        Get
            Return _ProductGroup
        End Get
        Set(ByVal value As String)
            _ProductGroup = value
        End Set
    End Property
    Property ProductGroup1() As String
        Get
            Return _ProductGroup1
        End Get
        Set(ByVal value As String)
            _ProductGroup1 = value
        End Set
    End Property
    Property ProductType() As String
        Get
            Return _ProductType
        End Get
        Set(ByVal value As String)
            _ProductType = value
        End Set
    End Property
    Property RecoveryNotRequired() As Boolean
        Get
            Return _RecoveryNotRequired
        End Get
        Set(ByVal value As Boolean)
            _RecoveryNotRequired = value
        End Set
    End Property
    Property Reference1() As String
        Get
            Return _Reference1
        End Get
        Set(ByVal value As String)
            _Reference1 = value
        End Set
    End Property
    Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property
    Property SealNo() As String
        Get
            Return _SealNo
        End Get
        Set(ByVal value As String)
            _SealNo = value
        End Set
    End Property
    Property Signatory() As String
        Get
            Return _Signatory
        End Get
        Set(ByVal value As String)
            _Signatory = value
        End Set
    End Property
    ''' <summary>
    ''' SourceID defaults to 0 when not assigned, unlike the Nullable ID above.
    ''' </summary>
    Property SourceID() As Integer
        Get
            Return _SourceID
        End Get
        Set(ByVal value As Integer)
            _SourceID = value
        End Set
    End Property
    Property SRRID() As Integer
        Get
            Return _SRRID
        End Get
        Set(ByVal value As Integer)
            _SRRID = value
        End Set
    End Property
    ''' <summary>
    ''' The setter writes any Integer directly, so a status transition is not checked against the
    ''' previous value.
    ''' </summary>
    Property Status() As Integer
        Get
            Return _Status
        End Get
        Set(ByVal value As Integer)
            _Status = value
        End Set
    End Property
    Property TTCPieces() As Integer
        Get
            Return _TTCPieces
        End Get
        Set(ByVal value As Integer)
            _TTCPieces = value
        End Set
    End Property
    Property TTCUnit() As String
        Get
            Return _TTCUnit
        End Get
        Set(ByVal value As String)
            _TTCUnit = value
        End Set
    End Property
    Property TTCWeight() As Single
        Get
            Return _TTCWeight
        End Get
        Set(ByVal value As Single)
            _TTCWeight = value
        End Set
    End Property
    ''' <summary>
    ''' VehicleGUID reads as Nothing until it is assigned, whereas GUID reads as Guid.Empty. The two
    ''' need different "unset" checks.
    ''' </summary>
    Property VehicleGUID() As System.Nullable(Of System.Guid)
        Get
            Return _VehicleGUID
        End Get
        Set(ByVal value As System.Nullable(Of System.Guid))
            _VehicleGUID = value
        End Set
    End Property
    Property Vessel() As String
        Get
            Return _Vessel
        End Get
        Set(ByVal value As String)
            _Vessel = value
        End Set
    End Property
    ''' <summary>
    ''' WtValPPD and OthersPPD are separate three-state flags. Setting one does not set or clear the
    ''' other.
    ''' </summary>
    Property WtValPPD() As System.Nullable(Of Boolean)
        Get
            Return _WtValPPD
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            _WtValPPD = value
        End Set
    End Property

End Class
