Imports System.ServiceModel
Imports System.ServiceModel.Web


''' <summary>
''' Plain holder for one shipment. Every property reads and writes its own private field with no
''' conversion, validation, trimming or range check. Any value a caller assigns is stored and
''' returned as given, including Nothing, empty text, zero or a negative number. Fields that look
''' related are never linked here, so the code that fills the record has to keep them in step. The
''' class has no serialization attributes. If it goes through DataContractSerializer, every public
''' read-write property is written under its own name, so renaming a property changes that name.
''' </summary>
Public Class ShipmentRecord

#Region " Private data "


    ''' <summary>
    ''' Not nullable, unlike ConsolGUID, BagGUID and CollectionGuid. This one always holds some Guid
    ''' and cannot use Nothing to mean "not assigned"; the other three can.
    ''' </summary>
    Private _GUID As System.Guid
    ''' <summary>
    ''' The trailing ? on the field name makes this Nullable(Of Guid). Every field below written
    ''' this way can be Nothing. A field without it starts at its type's default value instead.
    ''' </summary>
    Private _ConsolGUID? As System.Guid
    ''' <summary>
    ''' Plain value-type numbers like this one start at 0 on a new record, so a stored 0 looks the
    ''' same as a value that was never set.
    ''' </summary>
    Private _Entity As Int32
    ''' <summary>
    ''' String fields such as this one start as Nothing on a new record, not as empty text. Reading
    ''' Org_Station.Length before any assignment throws NullReferenceException, so a caller testing
    ''' for missing text should use String.IsNullOrEmpty, which treats Nothing and an empty string
    ''' alike.
    ''' </summary>
    Private _Org_Station As String
    ''' <summary>
    ''' Kept apart from _Dest_Port and _DestinationLocationCode. Assigning a destination station
    ''' leaves both of those exactly as they were.
    ''' </summary>
    Private _Dest_Station As String
    ''' <summary>
    ''' Held as text, so leading zeros are kept. A waybill number "000451" reads back as "000451",
    ''' while parsing it into an Int32 would give 451 and lose the zeros.
    ''' </summary>
    Private _Waybill_No As String
    ''' <summary>
    ''' One of four account-number strings, along with _Shpr_Acct_No, _Cons_Acct_No and
    ''' _Thirdparty_Acct_No. This class never copies any of them into another.
    ''' </summary>
    Private _Acct_No As String
    ''' <summary>
    ''' Linked to _Acct_No by name only. Changing the account number leaves this name unchanged, so
    ''' code that updates one has to update the other as well.
    ''' </summary>
    Private _Acct_Name As String
    ''' <summary>
    ''' No list of allowed values is checked. Any spelling or letter case, such as "cash" or "CASH",
    ''' is stored as two different values.
    ''' </summary>
    Private _Pay_Method As String
    ''' <summary>
    ''' Independent of _Pay_Method. Either can be set while the other stays Nothing.
    ''' </summary>
    Private _Pay_Type As String
    ''' <summary>
    ''' Differs from _SRNNo only by the underscore. Visual Basic counts the underscore as part of
    ''' the name, so SRN_No and SRNNo can both exist even though Visual Basic names ignore case.
    ''' </summary>
    Private _SRN_No As String
    ''' <summary>
    ''' Prod_Group and Prod_Type are stored separately and never checked against each other. Either
    ''' can be set while the other is still Nothing.
    ''' </summary>
    Private _Prod_Group As String
    Private _Prod_Type As String
    ''' <summary>
    ''' Non-nullable Date, so a new record holds DateTime.MinValue here until it is assigned.
    ''' Mod_Date, DueDate and IssueDate are Nothing until assigned.
    ''' </summary>
    Private _Pickup_Date As Date
    ''' <summary>
    ''' Free text with no link to _PickupID or _PickupNo. Setting a pickup location does not create
    ''' or change a pickup identifier.
    ''' </summary>
    Private _Pickup_Loc As String
    ''' <summary>
    ''' Any Int32 is accepted, including zero and negative piece counts.
    ''' </summary>
    Private _Pieces As Int32
    ''' <summary>
    ''' Single keeps only about seven significant digits, and the Single? amounts below round the
    ''' same way. For example, 12345678.9 is stored as 12345679.
    ''' </summary>
    Private _Wgt_Actual? As Single
    ''' <summary>
    ''' Separate from _WgtCharge, which is a non-nullable Double. Assigning one leaves the other as
    ''' it was.
    ''' </summary>
    Private _Wgt_Charge? As Single
    ''' <summary>
    ''' The unit for both weights is held here only as text. Neither weight is converted when the
    ''' unit changes: after Wgt_Actual = 10, changing Wgt_Unit still leaves Wgt_Actual at 10.
    ''' </summary>
    Private _Wgt_Unit As String
    ''' <summary>
    ''' Plain text with no length limit. It is not checked against _HazardousMaterialsCodes or the
    ''' _Hazardous flag.
    ''' </summary>
    Private _Commodity_Desc As String
    ''' <summary>
    ''' Free text, separate from the origin station and port fields. Nothing here derives it from
    ''' _Org_Station or _OrgPortCountry.
    ''' </summary>
    Private _Commodity_Org As String
    ''' <summary>
    ''' Its currency lives in _Customs_Cur. A value with no currency and a currency with no value
    ''' are both accepted, because neither setter looks at the other field.
    ''' </summary>
    Private _Customs_Value? As Single
    ''' <summary>
    ''' Matched to _Customs_Value by name only. Changing it does not convert or clear the stored
    ''' amount.
    ''' </summary>
    Private _Customs_Cur As String
    ''' <summary>
    ''' Separate from _CollectAmount. Collect_Amt can be Nothing, while CollectAmount reads 0 when
    ''' it was never set.
    ''' </summary>
    Private _Collect_Amt? As Single
    ''' <summary>
    ''' Paired with _COD_Cur by name only. Setting COD_Value to Nothing leaves the currency text in
    ''' place.
    ''' </summary>
    Private _COD_Value? As Single
    Private _COD_Cur As String
    ''' <summary>
    ''' Independent of _InsuranceRequired. Setting InsuranceRequired to False does not clear this
    ''' value, and storing a value here does not set that flag.
    ''' </summary>
    Private _Insurance_Value? As Single
    Private _Insurance_Cur As String
    ''' <summary>
    ''' Paired with _Cash_Cur by name only. Like the other Single? amounts, Nothing here is distinct
    ''' from 0.
    ''' </summary>
    Private _Cash_Value? As Single
    Private _Cash_Cur As String
    ''' <summary>
    ''' Linked to the collect amounts by name only. Neither _Collect_Amt nor _CollectAmount refers
    ''' to it, and it is stored even when both amounts are unset.
    ''' </summary>
    Private _Collect_Cur As String
    ''' <summary>
    ''' One of three separate shipper account fields, with _Shpr_Account and _Shpr_FocusAcct.
    ''' Nothing here copies one into another.
    ''' </summary>
    Private _Shpr_Acct_No As String
    ''' <summary>
    ''' Shpr_Name and Shpr_Name2 are two separate strings. Nothing joins them, so code that shows a
    ''' full name must combine them itself.
    ''' </summary>
    Private _Shpr_Name As String
    Private _Shpr_Name2 As String
    ''' <summary>
    ''' Stored apart from the shipper name fields. It can hold a value while _Shpr_Name is Nothing.
    ''' </summary>
    Private _Shpr_SentBy As String
    Private _Shpr_Ref As String
    Private _Shpr_Ref2 As String
    ''' <summary>
    ''' Each party has one address-line field. The _Shpr_Details and _Cons_Details text fields are
    ''' not built from these address parts.
    ''' </summary>
    Private _Shpr_Address1 As String
    ''' <summary>
    ''' One of four shipper phone fields, with _Shpr_Telephone2, _Shpr_Mobile and _ShipperMobile.
    ''' Filling one leaves the others as they were.
    ''' </summary>
    Private _Shpr_Telephone As String
    Private _Shpr_City As String
    Private _Shpr_State As String
    Private _Shpr_Country As String
    ''' <summary>
    ''' Kept as text, so codes with letters or leading zeros stay as entered. For example, "01234"
    ''' keeps its first zero.
    ''' </summary>
    Private _Shpr_PostalCode As String
    ''' <summary>
    ''' ShipperID, ConsigneeID and ThirdPartyID are plain Int32, so a record where none was assigned
    ''' holds 0.
    ''' </summary>
    Private _ShipperID As Int32
    ''' <summary>
    ''' ShipperTeamID, ConsigneeTeamID and ThirdPartyTeamID are plain Int32, so each reads 0 on a
    ''' record where it was never assigned.
    ''' </summary>
    Private _ShipperTeamID As Int32
    ''' <summary>
    ''' Plain Int32, so 0 stands both for "unset" and for an assigned 0.
    ''' </summary>
    Private _PrepaidRangeID As Int32
    ''' <summary>
    ''' The consignee block mirrors the shipper block field for field. Each field is still set on
    ''' its own, and nothing copies shipper values into consignee fields.
    ''' </summary>
    Private _Cons_Acct_No As String
    Private _Cons_Name As String
    Private _Cons_AttnOf As String
    Private _Cons_Ref As String
    Private _Cons_Ref2 As String
    Private _Cons_Address1 As String
    Private _Cons_Telephone As String
    Private _Cons_City As String
    Private _Cons_State As String
    Private _Cons_Country As String
    Private _Cons_PostalCode As String
    ''' <summary>
    ''' Not tied to _Cons_Acct_No or _Cons_FocusAcct. Setting the ID leaves the text account fields
    ''' unchanged.
    ''' </summary>
    Private _ConsigneeID As Int32
    ''' <summary>
    ''' Stored apart from the Thirdparty_* detail fields. Setting it neither fills nor clears them.
    ''' </summary>
    Private _Thirdparty As String
    ''' <summary>
    ''' The third-party detail fields follow the same layout as the shipper and consignee ones. Each
    ''' is independent and starts as Nothing.
    ''' </summary>
    Private _Thirdparty_Acct_No As String
    Private _Thirdparty_Name As String
    Private _Thirdparty_Name2 As String
    Private _Thirdparty_AttnOf As String
    Private _Thirdparty_Ref As String
    Private _Thirdparty_Ref2 As String
    Private _Thirdparty_Address1 As String
    Private _Thirdparty_Telephone As String
    Private _Thirdparty_City As String
    Private _Thirdparty_State As String
    Private _Thirdparty_Country As String
    Private _Thirdparty_PostalCode As String
    ''' <summary>
    ''' Starts at 0 and is not tied to _ThirdPartyEntity or any of the Thirdparty_* text fields.
    ''' </summary>
    Private _ThirdPartyID As Int32
    ''' <summary>
    ''' One of three independent status numbers, with _SRRStatus and _StatusSeaFreight. Setting one
    ''' leaves the others unchanged.
    ''' </summary>
    Private _Status As Int32
    ''' <summary>
    ''' Free text with no allowed set checked here. It is stored apart from the numeric status
    ''' fields.
    ''' </summary>
    Private _Type As String
    ''' <summary>
    ''' Only stores text. Setting it does not change _Status, and changing Status does not clear it.
    ''' </summary>
    Private _Err_Description As String
    ''' <summary>
    ''' Plain Int32, so a record that never had a source assigned reads 0.
    ''' </summary>
    Private _SourceID As Int32
    ''' <summary>
    ''' A single string. Any list written into it is stored as one value and is not split or parsed
    ''' here.
    ''' </summary>
    Private _Services As String
    ''' <summary>
    ''' Nullable, so Nothing means no value was assigned, which is distinct from 0.
    ''' </summary>
    Private _AlbeRelID? As Int32
    ''' <summary>
    ''' Three states: True, False or Nothing. Skeleton.GetValueOrDefault() maps Nothing to False
    ''' when a plain Boolean is needed.
    ''' </summary>
    Private _Skeleton? As Boolean
    ''' <summary>
    ''' Independent of _ConsolGUID and _CollectionGuid. Any mix of set and unset Guids among the
    ''' three is accepted.
    ''' </summary>
    Private _BagGUID? As System.Guid
    ''' <summary>
    ''' One of three *_FocusAcct strings, one per party. Each is set on its own and none is derived
    ''' from the matching Acct_No field.
    ''' </summary>
    Private _Shpr_FocusAcct As String
    Private _Cons_FocusAcct As String
    Private _Thirdparty_FocusAcct As String
    ''' <summary>
    ''' Reference1 to Reference3 are separate slots. Reference2 can be filled while Reference1 is
    ''' still Nothing.
    ''' </summary>
    Private _Reference1 As String
    Private _Reference2 As String
    Private _Reference3 As String
    ''' <summary>
    ''' Separate from _PortOfDischarge and _Dest_Station. Setting one does not update the others.
    ''' </summary>
    Private _Dest_Port As String
    ''' <summary>
    ''' Plain text with no structure enforced. Any line breaks inside it are stored as given.
    ''' </summary>
    Private _Accounting_Info As String
    ''' <summary>
    ''' Separate from _Special_Handling_Info. The two strings can differ or be empty independently.
    ''' </summary>
    Private _Handling_Info As String
    ''' <summary>
    ''' A nullable number, kept apart from _HAWBDimensions, which holds dimensions as text. The two
    ''' are never reconciled here.
    ''' </summary>
    Private _Dimensions? As Single
    ''' <summary>
    ''' Free text. No list of package types is checked against it.
    ''' </summary>
    Private _Package_Type As String
    ''' <summary>
    ''' Three states: True, False or Nothing. In Visual Basic, both If Hazardous Then and If Not
    ''' Hazardous Then skip their body when the value is Nothing, because Not Nothing is still
    ''' Nothing. This applies to every Boolean? field in the class.
    ''' </summary>
    Private _Hazardous? As Boolean
    ''' <summary>
    ''' Same three-state rule as _Hazardous. A caller that needs False for unset should use
    ''' Perishable.GetValueOrDefault().
    ''' </summary>
    Private _Perishable? As Boolean
    Private _Storage_Place As String
    Private _Issuing_Place As String
    ''' <summary>
    ''' Separate from _IssuingAgentSignature. Setting one leaves the other as it was.
    ''' </summary>
    Private _Signatory As String
    ''' <summary>
    ''' Rounds like the other Single? values. Its currency pairing is not recorded in this class.
    ''' </summary>
    Private _Exchange_Rate? As Single
    ''' <summary>
    ''' Carriage_Value and Goods_Value round like the other Single? amounts. Goods_Value's currency
    ''' is kept apart in _GoodsValueCurrency.
    ''' </summary>
    Private _Carriage_Value? As Single
    Private _Goods_Value? As Single
    ''' <summary>
    ''' WtVal_PPD and Others_PPD are nullable flags, where Nothing is a third state and not False.
    ''' </summary>
    Private _WtVal_PPD? As Boolean
    ''' <summary>
    ''' Independent of _WtVal_PPD. Both, either or neither can be Nothing.
    ''' </summary>
    Private _Others_PPD? As Boolean
    ''' <summary>
    ''' Container number and _Seal_No are independent strings. A seal number can be stored with no
    ''' container number.
    ''' </summary>
    Private _IndividualContainer_No As String
    Private _Seal_No As String
    ''' <summary>
    ''' Kept as text, so values with letters or leading zeros keep their exact form.
    ''' </summary>
    Private _PO_No As String
    ''' <summary>
    ''' Separate from _AdditionalAmtDescription and from every numeric amount. Nothing parses
    ''' charges out of this text.
    ''' </summary>
    Private _OtherChargesText As String
    ''' <summary>
    ''' Fax and email fields are plain strings with no format check. A value with no "@" is stored
    ''' as given.
    ''' </summary>
    Private _Shpr_Fax As String
    Private _Shpr_Email As String
    Private _Cons_Fax As String
    Private _Cons_Email As String
    ''' <summary>
    ''' Separate from _Shpr_Acct_No and _Shpr_FocusAcct. Writing one of the three does not change
    ''' the others.
    ''' </summary>
    Private _Shpr_Account As String
    Private _Cons_Account As String
    Private _ThirdParty_Fax As String
    Private _ThirdParty_Email As String
    ''' <summary>
    ''' Nullable number, separate from the text _PickupNo. One can be set while the other is empty.
    ''' </summary>
    Private _PickupID? As Int32
    ''' <summary>
    ''' Stored beside the per-amount currency fields. When an amount's own currency field is
    ''' Nothing, nothing here reads this value instead.
    ''' </summary>
    Private _Currency_Code As String
    Private _Special_Instructions As String
    ''' <summary>
    ''' LegalizationRequired, InsuranceRequired, PackingRequired and LetterofCreditRequired are each
    ''' Boolean?, so Nothing means "not stated" and is distinct from False.
    ''' </summary>
    Private _LegalizationRequired? As Boolean
    Private _InsuranceRequired? As Boolean
    Private _PackingRequired? As Boolean
    Private _LetterofCreditRequired? As Boolean
    Private _PickupNo As String
    ''' <summary>
    ''' Boolean?, so a test must use Is Nothing or HasValue to tell "not stated" from False.
    ''' AsAgreed = Nothing gives Nothing, not True.
    ''' </summary>
    Private _AsAgreed? As Boolean
    ''' <summary>
    ''' Text, while _Entity is an Int32. This class never compares or converts the two.
    ''' </summary>
    Private _PickupRequestEntity As String
    ''' <summary>
    ''' Separate from _IncoTermPlaceOfDelivery. Setting a term does not fill in a place.
    ''' </summary>
    Private _Shipping_Term As String
    ''' <summary>
    ''' BeyondOrigin and BeyondDestination are Int32, not Boolean, so any integer is stored.
    ''' </summary>
    Private _BeyondOrigin As Int32
    Private _BeyondDestination As Int32
    ''' <summary>
    ''' Plain Boolean, so a new record starts False. Nothing in this class reads or enforces it.
    ''' </summary>
    Private _GUILocked As Boolean
    ''' <summary>
    ''' Created_By and Mod_By are plain text. Nothing here records who changed a record; the caller
    ''' has to assign them.
    ''' </summary>
    Private _Created_By As String
    ''' <summary>
    ''' Starts at DateTime.MinValue. _Mod_Date below is nullable and stays Nothing until assigned.
    ''' </summary>
    Private _Created_Date As Date
    ''' <summary>
    ''' Setting Mod_By does not stamp _Mod_Date. Both must be assigned explicitly to stay
    ''' consistent.
    ''' </summary>
    Private _Mod_By As String
    Private _Mod_Date? As Date
    ''' <summary>
    ''' Plain Int32, reading 0 when unset.
    ''' </summary>
    Private _ConsigneeTeamID As Int32
    Private _ThirdPartyTeamID As Int32
    ''' <summary>
    ''' Int32 that starts at 0. No transitions between status numbers are checked, so any value can
    ''' replace any other.
    ''' </summary>
    Private _SRRStatus As Int32
    ''' <summary>
    ''' OriginLocationCode and DestinationLocationCode are text. They are not derived from the
    ''' station or port fields.
    ''' </summary>
    Private _OriginLocationCode As String
    Private _DestinationLocationCode As String
    ''' <summary>
    ''' One of three free-text note fields, with _Comments and _Notes. None of them copies into
    ''' another.
    ''' </summary>
    Private _Remarks As String
    ''' <summary>
    ''' Dimensions as free text. No parsing turns it into the numeric _Dimensions or _Cube.
    ''' </summary>
    Private _HAWBDimensions As String
    ''' <summary>
    ''' Describes an additional amount, but no numeric field is tied to it here.
    ''' </summary>
    Private _AdditionalAmtDescription As String
    ''' <summary>
    ''' Plain text. It is unrelated to _PickupID and _PickupNo in this class.
    ''' </summary>
    Private _PickupBy As String
    ''' <summary>
    ''' _Vessel, _PreCarriageBy, _PlaceOfReceipt, _PlaceOfDelivery and _MarksAndNumbers are plain
    ''' strings that start as Nothing. None is checked against the ports.
    ''' </summary>
    Private _Vessel As String
    Private _PreCarriageBy As String
    Private _PlaceOfReceipt As String
    Private _PlaceOfDelivery As String
    Private _MarksAndNumbers As String
    ''' <summary>
    ''' Boolean?, so Logistics.GetValueOrDefault() is needed where Nothing should count as False.
    ''' </summary>
    Private _Logistics? As Boolean
    ''' <summary>
    ''' Separate from _Waybill_No and _ReturnedHAWBNo. Each of the three is stored on its own.
    ''' </summary>
    Private _ForeignHAWBNumber As String
    ''' <summary>
    ''' Separate from _SRN_No. The two are independent fields and neither updates the other.
    ''' </summary>
    Private _SRNNo As String
    ''' <summary>
    ''' Int16 holds -32768 to 32767. Converting a larger number with CShort throws OverflowException
    ''' before the setter is reached.
    ''' </summary>
    Private _AddressVerification As Int16
    ''' <summary>
    ''' Free text. It is not compared with _Waybill_No.
    ''' </summary>
    Private _ReturnedHAWBNo As String
    ''' <summary>
    ''' Text, while _Entity is an Int32. The two are not compared here.
    ''' </summary>
    Private _ThirdPartyEntity As String
    'PDE
    Private _WgtCharge As Double
    ''' <summary>
    ''' Double and not nullable, so it reads 0 when unset, unlike the nullable Single _Collect_Amt.
    ''' </summary>
    Private _CollectAmount As Double
    'Tables fields
    Private _FreightRates As String
    ''' <summary>
    ''' Text with no length limit. It is separate from _Remarks and _Notes.
    ''' </summary>
    Private _Comments As String
    ''' <summary>
    ''' Nullable, unlike _GUID.
    ''' </summary>
    Private _CollectionGuid? As System.Guid

#End Region

#Region "Private"
    ''' <summary>
    ''' A non-nullable Single that reads 0 when no cube was set. _CubeUnit is separate text and is
    ''' never checked against it.
    ''' </summary>
    Private _Cube As Single
    ''' <summary>
    ''' Text unit for _Cube. Changing it leaves the cube number unchanged.
    ''' </summary>
    Private _CubeUnit As String
    ''' <summary>
    ''' Here the ? is on the type rather than the field name. Both forms give Nullable(Of Date).
    ''' </summary>
    Private _DueDate As Date?
    ''' <summary>
    ''' Byte holds 0 to 255 only. CByte(256) throws OverflowException before the setter is reached.
    ''' </summary>
    Private _TransportType As Byte
    ''' <summary>
    ''' Separate from _Org_Station, _PortOfLoading and _OrgPortCountry. None of them is derived from
    ''' another here.
    ''' </summary>
    Private _Origin_Port As String
    ''' <summary>
    ''' PortOfLoading and PortOfDischarge are separate strings. They are not filled from
    ''' _Origin_Port or _Dest_Port.
    ''' </summary>
    Private _PortOfLoading As String
    Private _PortOfDischarge As String
    ''' <summary>
    ''' Held as text, so a caller needing a count must parse it. Integer.TryParse("3", n) gives 3,
    ''' while "three" fails and leaves n at 0.
    ''' </summary>
    Private _NumberOfOriginals As String
    ''' <summary>
    ''' DateTime? and Date? are the same type in Visual Basic, so the Date? property returns this
    ''' field directly.
    ''' </summary>
    Private _IssueDate? As DateTime
    ''' <summary>
    ''' Free text, independent of _CustomsDeclarationID and _CustomsStatus.
    ''' </summary>
    Private _CustomsReference As String
    ''' <summary>
    ''' Third free-text note field. It is independent of _Remarks and _Comments.
    ''' </summary>
    Private _Notes As String
    ''' <summary>
    ''' Separate from _Shpr_Mobile. _ConsigneeMobile with _Cons_Mobile, and _ThirdPartyMobile with
    ''' _Thirdparty_Mobile, are pairs of the same kind. Writing one member of a pair does not update
    ''' the other.
    ''' </summary>
    Private _ShipperMobile As String
    ''' <summary>
    ''' Paired with _Cons_Mobile by meaning only. Writing ConsigneeMobile leaves Cons_Mobile
    ''' unchanged.
    ''' </summary>
    Private _ConsigneeMobile As String
    Private _ThirdPartyMobile As String
    ''' <summary>
    ''' Three-state flag. If AOG Then runs its body only when the value is True.
    ''' </summary>
    Private _AOG? As Boolean
    ''' <summary>
    ''' Int16, with the same range and overflow rule as _AddressVerification.
    ''' </summary>
    Private _Scheme As Int16
    ''' <summary>
    ''' The property for this field is written [Import] in brackets, which is Visual Basic's
    ''' escaped-identifier form. Callers still refer to it as Import.
    ''' </summary>
    Private _Import As Boolean
    ''' <summary>
    ''' Plain Int32 that reads 0 when no declaration was assigned, the same as an assigned 0.
    ''' </summary>
    Private _CustomsDeclarationID As Int32
    ''' <summary>
    ''' Shpr_Telephone2, Cons_Telephone2 and Thirdparty_Telephone2 are second phone slots. They are
    ''' never filled from the first telephone fields.
    ''' </summary>
    Private _Shpr_Telephone2 As String
    Private _Shpr_Mobile As String
    Private _Cons_Telephone2 As String
    Private _Cons_Mobile As String
    Private _Thirdparty_Telephone2 As String
    Private _Thirdparty_Mobile As String
    ''' <summary>
    ''' Text, independent of _CustomsDeclarationID and _CustomsReference.
    ''' </summary>
    Private _CustomsStatus As String
    ''' <summary>
    ''' Text only; nothing here checks or produces a signature.
    ''' </summary>
    Private _IssuingAgentSignature As String
    Private _IncoTermPlaceOfDelivery As String
    ''' <summary>
    ''' Independent of _SecurityStatusComment. A comment can be stored with no status and the other
    ''' way round.
    ''' </summary>
    Private _SecurityStatus As String
    Private _SecurityStatusComment As String
    ''' <summary>
    ''' Text codes, separate from the _Hazardous flag. Setting codes does not set Hazardous to True.
    ''' </summary>
    Private _HazardousMaterialsCodes As String
    ''' <summary>
    ''' Shpr_Details and Cons_Details are free text, not assembled from the name and address fields.
    ''' </summary>
    Private _Shpr_Details As String
    Private _Cons_Details As String
    Private _GoodsValueCurrency As String
    ''' <summary>
    ''' Free text with no allowed set checked.
    ''' </summary>
    Private _EntryType As String
    ''' <summary>
    ''' OrgPortCountry and DestPortCountry are text. They are not derived from the port or station
    ''' fields.
    ''' </summary>
    Private _OrgPortCountry As String
    Private _DestPortCountry As String
    ''' <summary>
    ''' A single string. Any address structure inside it is not parsed here.
    ''' </summary>
    Private _NotifyAddressDetails As String
    Private _StatusSeaFreight As Int32
    ''' <summary>
    ''' Free text, independent of _Pay_Type and _WtVal_PPD.
    ''' </summary>
    Private _FreightPayableAt As String
    ''' <summary>
    ''' Decimal? stores base-10 digits exactly, so a coordinate such as 12.3456789 reads back with
    ''' every digit. The Single fields do not keep that many digits.
    ''' </summary>
    Private _Cons_Address_Longitude? As Decimal
    ''' <summary>
    ''' Independent of _Cons_Address_Longitude. One can be set while the other is Nothing, and no
    ''' range is checked, so 200 is stored as given.
    ''' </summary>
    Private _Cons_Address_Latitude? As Decimal
    Private _TotalCostCurrency As String
    ''' <summary>
    ''' Double? keeps about 15 to 16 significant digits. Its currency is held separately in
    ''' _TotalCostCurrency and is not checked against it.
    ''' </summary>
    Private _TotalCost? As Double
    ''' <summary>
    ''' Currency text for _TotalSelling. It is not checked against _TotalCostCurrency.
    ''' </summary>
    Private _TotalSellingCurrency As String
    ''' <summary>
    ''' Same precision as _TotalCost. Its currency lives in _TotalSellingCurrency.
    ''' </summary>
    Private _TotalSelling? As Double
    ''' <summary>
    ''' Separate from _Handling_Info. The two can hold different text.
    ''' </summary>
    Private _Special_Handling_Info As String
#End Region

    ''' <summary>
    ''' Always returns a Guid and never Nothing; see _GUID.
    ''' </summary>
    Public Property GUID() As System.Guid
        Get
            Return _GUID
        End Get
        Set(ByVal value As System.Guid)
            _GUID = value
        End Set
    End Property

    ''' <summary>
    ''' Reading ConsolGUID.Value when it holds Nothing throws InvalidOperationException. Callers
    ''' check HasValue first, or use Is Nothing.
    ''' </summary>
    Public Property ConsolGUID() As System.Guid?
        Get
            Return _ConsolGUID
        End Get
        Set(ByVal value As System.Guid?)
            _ConsolGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 for a record that never had an entity assigned, the same as an assigned 0.
    ''' </summary>
    Public Property Entity() As Int32
        Get
            Return _Entity
        End Get
        Set(ByVal value As Int32)
            _Entity = value
        End Set
    End Property

    Public Property Org_Station() As String
        Get
            Return _Org_Station
        End Get
        Set(ByVal value As String)
            _Org_Station = value
        End Set
    End Property

    Public Property Dest_Station() As String
        Get
            Return _Dest_Station
        End Get
        Set(ByVal value As String)
            _Dest_Station = value
        End Set
    End Property

    Public Property Waybill_No() As String
        Get
            Return _Waybill_No
        End Get
        Set(ByVal value As String)
            _Waybill_No = value
        End Set
    End Property


    ''' <summary>
    ''' Stored exactly as given, including surrounding spaces. " A1" and "A1" are different values.
    ''' </summary>
    Public Property Acct_No() As String
        Get
            Return _Acct_No
        End Get
        Set(ByVal value As String)
            _Acct_No = value
        End Set
    End Property

    Public Property Acct_Name() As String
        Get
            Return _Acct_Name
        End Get
        Set(ByVal value As String)
            _Acct_Name = value
        End Set
    End Property

    Public Property Pay_Method() As String
        Get
            Return _Pay_Method
        End Get
        Set(ByVal value As String)
            _Pay_Method = value
        End Set
    End Property

    Public Property Pay_Type() As String
        Get
            Return _Pay_Type
        End Get
        Set(ByVal value As String)
            _Pay_Type = value
        End Set
    End Property

    Public Property SRN_No() As String
        Get
            Return _SRN_No
        End Get
        Set(ByVal value As String)
            _SRN_No = value
        End Set
    End Property

    Public Property Prod_Group() As String
        Get
            Return _Prod_Group
        End Get
        Set(ByVal value As String)
            _Prod_Group = value
        End Set
    End Property

    Public Property Prod_Type() As String
        Get
            Return _Prod_Type
        End Get
        Set(ByVal value As String)
            _Prod_Type = value
        End Set
    End Property

    ''' <summary>
    ''' Date is a value type, so the assigned value is copied in along with its Kind (Local, Utc or
    ''' Unspecified). The getter returns it with the same Kind.
    ''' </summary>
    Public Property Pickup_Date() As Date
        Get
            Return _Pickup_Date
        End Get
        Set(ByVal value As Date)
            _Pickup_Date = value
        End Set
    End Property

    Public Property Pickup_Loc() As String
        Get
            Return _Pickup_Loc
        End Get
        Set(ByVal value As String)
            _Pickup_Loc = value
        End Set
    End Property

    ''' <summary>
    ''' Adding Pieces across records uses Int32 arithmetic. Under Visual Basic's default overflow
    ''' checking, 2147483647 + 1 throws OverflowException.
    ''' </summary>
    Public Property Pieces() As Int32
        Get
            Return _Pieces
        End Get
        Set(ByVal value As Int32)
            _Pieces = value
        End Set
    End Property

    ''' <summary>
    ''' Visual Basic lifts arithmetic on nullable values, so Wgt_Actual * 2 gives Nothing, not 0,
    ''' when the weight is unset.
    ''' </summary>
    Public Property Wgt_Actual() As Single?
        Get
            Return _Wgt_Actual
        End Get
        Set(ByVal value As Single?)
            _Wgt_Actual = value
        End Set
    End Property

    ''' <summary>
    ''' Under Option Strict On, assigning a Double to this Single? setter needs CSng, and the value
    ''' is rounded to Single precision on the way in.
    ''' </summary>
    Public Property Wgt_Charge() As Single?
        Get
            Return _Wgt_Charge
        End Get
        Set(ByVal value As Single?)
            _Wgt_Charge = value
        End Set
    End Property

    Public Property Wgt_Unit() As String
        Get
            Return _Wgt_Unit
        End Get
        Set(ByVal value As String)
            _Wgt_Unit = value
        End Set
    End Property

    Public Property Commodity_Desc() As String
        Get
            Return _Commodity_Desc
        End Get
        Set(ByVal value As String)
            _Commodity_Desc = value
        End Set
    End Property

    Public Property Commodity_Org() As String
        Get
            Return _Commodity_Org
        End Get
        Set(ByVal value As String)
            _Commodity_Org = value
        End Set
    End Property

    Public Property Customs_Value() As Single?
        Get
            Return _Customs_Value
        End Get
        Set(ByVal value As Single?)
            _Customs_Value = value
        End Set
    End Property

    Public Property Customs_Cur() As String
        Get
            Return _Customs_Cur
        End Get
        Set(ByVal value As String)
            _Customs_Cur = value
        End Set
    End Property

    ''' <summary>
    ''' Single has a 24-bit significand. Assigning 16777217 stores 16777216, and reading it back
    ''' returns 16777216.
    ''' </summary>
    Public Property Collect_Amt() As Single?
        Get
            Return _Collect_Amt
        End Get
        Set(ByVal value As Single?)
            _Collect_Amt = value
        End Set
    End Property

    Public Property COD_Value() As Single?
        Get
            Return _COD_Value
        End Get
        Set(ByVal value As Single?)
            _COD_Value = value
        End Set
    End Property

    Public Property COD_Cur() As String
        Get
            Return _COD_Cur
        End Get
        Set(ByVal value As String)
            _COD_Cur = value
        End Set
    End Property

    Public Property Insurance_Value() As Single?
        Get
            Return _Insurance_Value
        End Get
        Set(ByVal value As Single?)
            _Insurance_Value = value
        End Set
    End Property

    Public Property Insurance_Cur() As String
        Get
            Return _Insurance_Cur
        End Get
        Set(ByVal value As String)
            _Insurance_Cur = value
        End Set
    End Property

    Public Property Cash_Value() As Single?
        Get
            Return _Cash_Value
        End Get
        Set(ByVal value As Single?)
            _Cash_Value = value
        End Set
    End Property

    Public Property Cash_Cur() As String
        Get
            Return _Cash_Cur
        End Get
        Set(ByVal value As String)
            _Cash_Cur = value
        End Set
    End Property

    Public Property Collect_Cur() As String
        Get
            Return _Collect_Cur
        End Get
        Set(ByVal value As String)
            _Collect_Cur = value
        End Set
    End Property

    Public Property Shpr_Acct_No() As String
        Get
            Return _Shpr_Acct_No
        End Get
        Set(ByVal value As String)
            _Shpr_Acct_No = value
        End Set
    End Property

    Public Property Shpr_Name() As String
        Get
            Return _Shpr_Name
        End Get
        Set(ByVal value As String)
            _Shpr_Name = value
        End Set
    End Property

    Public Property Shpr_Name2() As String
        Get
            Return _Shpr_Name2
        End Get
        Set(ByVal value As String)
            _Shpr_Name2 = value
        End Set
    End Property

    Public Property Shpr_SentBy() As String
        Get
            Return _Shpr_SentBy
        End Get
        Set(ByVal value As String)
            _Shpr_SentBy = value
        End Set
    End Property

    Public Property Shpr_Ref() As String
        Get
            Return _Shpr_Ref
        End Get
        Set(ByVal value As String)
            _Shpr_Ref = value
        End Set
    End Property

    Public Property Shpr_Ref2() As String
        Get
            Return _Shpr_Ref2
        End Get
        Set(ByVal value As String)
            _Shpr_Ref2 = value
        End Set
    End Property

    Public Property Shpr_Address1() As String
        Get
            Return _Shpr_Address1
        End Get
        Set(ByVal value As String)
            _Shpr_Address1 = value
        End Set
    End Property

    Public Property Shpr_Telephone() As String
        Get
            Return _Shpr_Telephone
        End Get
        Set(ByVal value As String)
            _Shpr_Telephone = value
        End Set
    End Property

    Public Property Shpr_City() As String
        Get
            Return _Shpr_City
        End Get
        Set(ByVal value As String)
            _Shpr_City = value
        End Set
    End Property

    Public Property Shpr_State() As String
        Get
            Return _Shpr_State
        End Get
        Set(ByVal value As String)
            _Shpr_State = value
        End Set
    End Property

    Public Property Shpr_Country() As String
        Get
            Return _Shpr_Country
        End Get
        Set(ByVal value As String)
            _Shpr_Country = value
        End Set
    End Property

    Public Property Shpr_PostalCode() As String
        Get
            Return _Shpr_PostalCode
        End Get
        Set(ByVal value As String)
            _Shpr_PostalCode = value
        End Set
    End Property

    ''' <summary>
    ''' A caller cannot tell an unset ID from an assigned 0 through this property alone.
    ''' </summary>
    Public Property ShipperID() As Int32
        Get
            Return _ShipperID
        End Get
        Set(ByVal value As Int32)
            _ShipperID = value
        End Set
    End Property

    Public Property ShipperTeamID() As Int32
        Get
            Return _ShipperTeamID
        End Get
        Set(ByVal value As Int32)
            _ShipperTeamID = value
        End Set
    End Property

    Public Property PrepaidRangeID() As Int32
        Get
            Return _PrepaidRangeID
        End Get
        Set(ByVal value As Int32)
            _PrepaidRangeID = value
        End Set
    End Property

    Public Property Cons_Acct_No() As String
        Get
            Return _Cons_Acct_No
        End Get
        Set(ByVal value As String)
            _Cons_Acct_No = value
        End Set
    End Property

    Public Property Cons_Name() As String
        Get
            Return _Cons_Name
        End Get
        Set(ByVal value As String)
            _Cons_Name = value
        End Set
    End Property

    Public Property Cons_AttnOf() As String
        Get
            Return _Cons_AttnOf
        End Get
        Set(ByVal value As String)
            _Cons_AttnOf = value
        End Set
    End Property

    Public Property Cons_Ref() As String
        Get
            Return _Cons_Ref
        End Get
        Set(ByVal value As String)
            _Cons_Ref = value
        End Set
    End Property

    Public Property Cons_Ref2() As String
        Get
            Return _Cons_Ref2
        End Get
        Set(ByVal value As String)
            _Cons_Ref2 = value
        End Set
    End Property

    Public Property Cons_Address1() As String
        Get
            Return _Cons_Address1
        End Get
        Set(ByVal value As String)
            _Cons_Address1 = value
        End Set
    End Property

    Public Property Cons_Telephone() As String
        Get
            Return _Cons_Telephone
        End Get
        Set(ByVal value As String)
            _Cons_Telephone = value
        End Set
    End Property

    Public Property Cons_City() As String
        Get
            Return _Cons_City
        End Get
        Set(ByVal value As String)
            _Cons_City = value
        End Set
    End Property

    Public Property Cons_State() As String
        Get
            Return _Cons_State
        End Get
        Set(ByVal value As String)
            _Cons_State = value
        End Set
    End Property

    Public Property Cons_Country() As String
        Get
            Return _Cons_Country
        End Get
        Set(ByVal value As String)
            _Cons_Country = value
        End Set
    End Property

    Public Property Cons_PostalCode() As String
        Get
            Return _Cons_PostalCode
        End Get
        Set(ByVal value As String)
            _Cons_PostalCode = value
        End Set
    End Property

    Public Property ConsigneeID() As Int32
        Get
            Return _ConsigneeID
        End Get
        Set(ByVal value As Int32)
            _ConsigneeID = value
        End Set
    End Property

    ''' <summary>
    ''' When both are read, a Nothing here says nothing about whether Thirdparty_Name or the other
    ''' detail fields hold values.
    ''' </summary>
    Public Property Thirdparty() As String
        Get
            Return _Thirdparty
        End Get
        Set(ByVal value As String)
            _Thirdparty = value
        End Set
    End Property

    Public Property Thirdparty_Acct_No() As String
        Get
            Return _Thirdparty_Acct_No
        End Get
        Set(ByVal value As String)
            _Thirdparty_Acct_No = value
        End Set
    End Property

    Public Property Thirdparty_Name() As String
        Get
            Return _Thirdparty_Name
        End Get
        Set(ByVal value As String)
            _Thirdparty_Name = value
        End Set
    End Property

    Public Property Thirdparty_Name2() As String
        Get
            Return _Thirdparty_Name2
        End Get
        Set(ByVal value As String)
            _Thirdparty_Name2 = value
        End Set
    End Property

    Public Property Thirdparty_AttnOf() As String
        Get
            Return _Thirdparty_AttnOf
        End Get
        Set(ByVal value As String)
            _Thirdparty_AttnOf = value
        End Set
    End Property

    Public Property Thirdparty_Ref() As String
        Get
            Return _Thirdparty_Ref
        End Get
        Set(ByVal value As String)
            _Thirdparty_Ref = value
        End Set
    End Property

    Public Property Thirdparty_Ref2() As String
        Get
            Return _Thirdparty_Ref2
        End Get
        Set(ByVal value As String)
            _Thirdparty_Ref2 = value
        End Set
    End Property

    Public Property Thirdparty_Address1() As String
        Get
            Return _Thirdparty_Address1
        End Get
        Set(ByVal value As String)
            _Thirdparty_Address1 = value
        End Set
    End Property

    Public Property Thirdparty_Telephone() As String
        Get
            Return _Thirdparty_Telephone
        End Get
        Set(ByVal value As String)
            _Thirdparty_Telephone = value
        End Set
    End Property

    Public Property Thirdparty_City() As String
        Get
            Return _Thirdparty_City
        End Get
        Set(ByVal value As String)
            _Thirdparty_City = value
        End Set
    End Property

    Public Property Thirdparty_State() As String
        Get
            Return _Thirdparty_State
        End Get
        Set(ByVal value As String)
            _Thirdparty_State = value
        End Set
    End Property

    Public Property Thirdparty_Country() As String
        Get
            Return _Thirdparty_Country
        End Get
        Set(ByVal value As String)
            _Thirdparty_Country = value
        End Set
    End Property

    Public Property Thirdparty_PostalCode() As String
        Get
            Return _Thirdparty_PostalCode
        End Get
        Set(ByVal value As String)
            _Thirdparty_PostalCode = value
        End Set
    End Property

    Public Property ThirdPartyID() As Int32
        Get
            Return _ThirdPartyID
        End Get
        Set(ByVal value As Int32)
            _ThirdPartyID = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever Int32 was last assigned. No mapping from number to meaning lives in this
    ''' class.
    ''' </summary>
    Public Property Status() As Int32
        Get
            Return _Status
        End Get
        Set(ByVal value As Int32)
            _Status = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    Public Property Err_Description() As String
        Get
            Return _Err_Description
        End Get
        Set(ByVal value As String)
            _Err_Description = value
        End Set
    End Property

    Public Property SourceID() As Int32
        Get
            Return _SourceID
        End Get
        Set(ByVal value As Int32)
            _SourceID = value
        End Set
    End Property

    Public Property Services() As String
        Get
            Return _Services
        End Get
        Set(ByVal value As String)
            _Services = value
        End Set
    End Property

    ''' <summary>
    ''' In Visual Basic, AlbeRelID = Nothing gives Nothing, not True. To test for unset, use
    ''' AlbeRelID Is Nothing or Not AlbeRelID.HasValue.
    ''' </summary>
    Public Property AlbeRelID() As Int32?
        Get
            Return _AlbeRelID
        End Get
        Set(ByVal value As Int32?)
            _AlbeRelID = value
        End Set
    End Property

    ''' <summary>
    ''' GetValueOrDefault(True) returns True when unset, for callers that need the opposite default.
    ''' </summary>
    Public Property Skeleton() As Boolean?
        Get
            Return _Skeleton
        End Get
        Set(ByVal value As Boolean?)
            _Skeleton = value
        End Set
    End Property

    Public Property BagGUID() As System.Guid?
        Get
            Return _BagGUID
        End Get
        Set(ByVal value As System.Guid?)
            _BagGUID = value
        End Set
    End Property

    Public Property Shpr_FocusAcct() As String
        Get
            Return _Shpr_FocusAcct
        End Get
        Set(ByVal value As String)
            _Shpr_FocusAcct = value
        End Set
    End Property

    Public Property Cons_FocusAcct() As String
        Get
            Return _Cons_FocusAcct
        End Get
        Set(ByVal value As String)
            _Cons_FocusAcct = value
        End Set
    End Property

    Public Property Thirdparty_FocusAcct() As String
        Get
            Return _Thirdparty_FocusAcct
        End Get
        Set(ByVal value As String)
            _Thirdparty_FocusAcct = value
        End Set
    End Property

    Public Property Reference1() As String
        Get
            Return _Reference1
        End Get
        Set(ByVal value As String)
            _Reference1 = value
        End Set
    End Property

    Public Property Reference2() As String
        Get
            Return _Reference2
        End Get
        Set(ByVal value As String)
            _Reference2 = value
        End Set
    End Property

    Public Property Reference3() As String
        Get
            Return _Reference3
        End Get
        Set(ByVal value As String)
            _Reference3 = value
        End Set
    End Property

    Public Property Dest_Port() As String
        Get
            Return _Dest_Port
        End Get
        Set(ByVal value As String)
            _Dest_Port = value
        End Set
    End Property

    Public Property Accounting_Info() As String
        Get
            Return _Accounting_Info
        End Get
        Set(ByVal value As String)
            _Accounting_Info = value
        End Set
    End Property

    Public Property Handling_Info() As String
        Get
            Return _Handling_Info
        End Get
        Set(ByVal value As String)
            _Handling_Info = value
        End Set
    End Property

    Public Property Dimensions() As Single?
        Get
            Return _Dimensions
        End Get
        Set(ByVal value As Single?)
            _Dimensions = value
        End Set
    End Property

    Public Property Package_Type() As String
        Get
            Return _Package_Type
        End Get
        Set(ByVal value As String)
            _Package_Type = value
        End Set
    End Property

    ''' <summary>
    ''' Can return Nothing, so comparisons such as Hazardous = True also give Nothing rather than
    ''' False when unset.
    ''' </summary>
    Public Property Hazardous() As Boolean?
        Get
            Return _Hazardous
        End Get
        Set(ByVal value As Boolean?)
            _Hazardous = value
        End Set
    End Property

    Public Property Perishable() As Boolean?
        Get
            Return _Perishable
        End Get
        Set(ByVal value As Boolean?)
            _Perishable = value
        End Set
    End Property

    Public Property Storage_Place() As String
        Get
            Return _Storage_Place
        End Get
        Set(ByVal value As String)
            _Storage_Place = value
        End Set
    End Property

    Public Property Issuing_Place() As String
        Get
            Return _Issuing_Place
        End Get
        Set(ByVal value As String)
            _Issuing_Place = value
        End Set
    End Property

    Public Property Signatory() As String
        Get
            Return _Signatory
        End Get
        Set(ByVal value As String)
            _Signatory = value
        End Set
    End Property

    ''' <summary>
    ''' Multiplying Goods_Value by Exchange_Rate gives a Single? that is Nothing when either operand
    ''' is Nothing, so an unset rate quietly produces no result rather than 0.
    ''' </summary>
    Public Property Exchange_Rate() As Single?
        Get
            Return _Exchange_Rate
        End Get
        Set(ByVal value As Single?)
            _Exchange_Rate = value
        End Set
    End Property

    Public Property Carriage_Value() As Single?
        Get
            Return _Carriage_Value
        End Get
        Set(ByVal value As Single?)
            _Carriage_Value = value
        End Set
    End Property

    Public Property Goods_Value() As Single?
        Get
            Return _Goods_Value
        End Get
        Set(ByVal value As Single?)
            _Goods_Value = value
        End Set
    End Property

    Public Property WtVal_PPD() As Boolean?
        Get
            Return _WtVal_PPD
        End Get
        Set(ByVal value As Boolean?)
            _WtVal_PPD = value
        End Set
    End Property

    Public Property Others_PPD() As Boolean?
        Get
            Return _Others_PPD
        End Get
        Set(ByVal value As Boolean?)
            _Others_PPD = value
        End Set
    End Property

    Public Property IndividualContainer_No() As String
        Get
            Return _IndividualContainer_No
        End Get
        Set(ByVal value As String)
            _IndividualContainer_No = value
        End Set
    End Property

    Public Property Seal_No() As String
        Get
            Return _Seal_No
        End Get
        Set(ByVal value As String)
            _Seal_No = value
        End Set
    End Property

    Public Property PO_No() As String
        Get
            Return _PO_No
        End Get
        Set(ByVal value As String)
            _PO_No = value
        End Set
    End Property

    Public Property OtherChargesText() As String
        Get
            Return _OtherChargesText
        End Get
        Set(ByVal value As String)
            _OtherChargesText = value
        End Set
    End Property

    Public Property Shpr_Fax() As String
        Get
            Return _Shpr_Fax
        End Get
        Set(ByVal value As String)
            _Shpr_Fax = value
        End Set
    End Property

    Public Property Shpr_Email() As String
        Get
            Return _Shpr_Email
        End Get
        Set(ByVal value As String)
            _Shpr_Email = value
        End Set
    End Property

    Public Property Cons_Fax() As String
        Get
            Return _Cons_Fax
        End Get
        Set(ByVal value As String)
            _Cons_Fax = value
        End Set
    End Property

    Public Property Cons_Email() As String
        Get
            Return _Cons_Email
        End Get
        Set(ByVal value As String)
            _Cons_Email = value
        End Set
    End Property

    Public Property Shpr_Account() As String
        Get
            Return _Shpr_Account
        End Get
        Set(ByVal value As String)
            _Shpr_Account = value
        End Set
    End Property

    Public Property Cons_Account() As String
        Get
            Return _Cons_Account
        End Get
        Set(ByVal value As String)
            _Cons_Account = value
        End Set
    End Property

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so adding a Thirdparty_Fax member would clash with
    ''' this ThirdParty_Fax. The same holds for ThirdParty_Email and the other mixed-case names.
    ''' </summary>
    Public Property ThirdParty_Fax() As String
        Get
            Return _ThirdParty_Fax
        End Get
        Set(ByVal value As String)
            _ThirdParty_Fax = value
        End Set
    End Property

    Public Property ThirdParty_Email() As String
        Get
            Return _ThirdParty_Email
        End Get
        Set(ByVal value As String)
            _ThirdParty_Email = value
        End Set
    End Property

    ''' <summary>
    ''' PickupID.GetValueOrDefault() returns 0 for Nothing. That loses the difference between unset
    ''' and 0.
    ''' </summary>
    Public Property PickupID() As Int32?
        Get
            Return _PickupID
        End Get
        Set(ByVal value As Int32?)
            _PickupID = value
        End Set
    End Property

    Public Property Currency_Code() As String
        Get
            Return _Currency_Code
        End Get
        Set(ByVal value As String)
            _Currency_Code = value
        End Set
    End Property

    Public Property Special_Instructions() As String
        Get
            Return _Special_Instructions
        End Get
        Set(ByVal value As String)
            _Special_Instructions = value
        End Set
    End Property

    Public Property LegalizationRequired() As Boolean?
        Get
            Return _LegalizationRequired
        End Get
        Set(ByVal value As Boolean?)
            _LegalizationRequired = value
        End Set
    End Property

    Public Property InsuranceRequired() As Boolean?
        Get
            Return _InsuranceRequired
        End Get
        Set(ByVal value As Boolean?)
            _InsuranceRequired = value
        End Set
    End Property

    Public Property PackingRequired() As Boolean?
        Get
            Return _PackingRequired
        End Get
        Set(ByVal value As Boolean?)
            _PackingRequired = value
        End Set
    End Property

    Public Property LetterofCreditRequired() As Boolean?
        Get
            Return _LetterofCreditRequired
        End Get
        Set(ByVal value As Boolean?)
            _LetterofCreditRequired = value
        End Set
    End Property

    Public Property PickupNo() As String
        Get
            Return _PickupNo
        End Get
        Set(ByVal value As String)
            _PickupNo = value
        End Set
    End Property

    Public Property AsAgreed() As Boolean?
        Get
            Return _AsAgreed
        End Get
        Set(ByVal value As Boolean?)
            _AsAgreed = value
        End Set
    End Property

    Public Property PickupRequestEntity() As String
        Get
            Return _PickupRequestEntity
        End Get
        Set(ByVal value As String)
            _PickupRequestEntity = value
        End Set
    End Property

    Public Property Shipping_Term() As String
        Get
            Return _Shipping_Term
        End Get
        Set(ByVal value As String)
            _Shipping_Term = value
        End Set
    End Property

    ''' <summary>
    ''' Any Int32 is returned, not only 0 or 1. A test such as BeyondOrigin &lt;&gt; 0 treats 2 and
    ''' -1 the same as 1.
    ''' </summary>
    Public Property BeyondOrigin() As Int32
        Get
            Return _BeyondOrigin
        End Get
        Set(ByVal value As Int32)
            _BeyondOrigin = value
        End Set
    End Property

    Public Property BeyondDestination() As Int32
        Get
            Return _BeyondDestination
        End Get
        Set(ByVal value As Int32)
            _BeyondDestination = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the flag. Assigning it here locks nothing.
    ''' </summary>
    Public Property GUILocked() As Boolean
        Get
            Return _GUILocked
        End Get
        Set(ByVal value As Boolean)
            _GUILocked = value
        End Set
    End Property

    Public Property Created_By() As String
        Get
            Return _Created_By
        End Get
        Set(ByVal value As String)
            _Created_By = value
        End Set
    End Property

    ''' <summary>
    ''' Returns DateTime.MinValue when the record was never given a creation date.
    ''' </summary>
    Public Property Created_Date() As Date
        Get
            Return _Created_Date
        End Get
        Set(ByVal value As Date)
            _Created_Date = value
        End Set
    End Property

    Public Property Mod_By() As String
        Get
            Return _Mod_By
        End Get
        Set(ByVal value As String)
            _Mod_By = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing until assigned. Created_Date has no such state.
    ''' </summary>
    Public Property Mod_Date() As Date?
        Get
            ' Mod_Date.HasValue is False until a date is assigned. Comparing Mod_Date >
            ' Created_Date then gives Nothing, which an If treats as False.
            Return _Mod_Date
        End Get
        Set(ByVal value As Date?)
            _Mod_Date = value
        End Set
    End Property

    Public Property ConsigneeTeamID() As Int32
        Get
            Return _ConsigneeTeamID
        End Get
        Set(ByVal value As Int32)
            _ConsigneeTeamID = value
        End Set
    End Property

    Public Property ThirdPartyTeamID() As Int32
        Get
            Return _ThirdPartyTeamID
        End Get
        Set(ByVal value As Int32)
            _ThirdPartyTeamID = value
        End Set
    End Property

    Public Property SRRStatus() As Int32
        Get
            Return _SRRStatus
        End Get
        Set(ByVal value As Int32)
            _SRRStatus = value
        End Set
    End Property

    Public Property OriginLocationCode() As String
        Get
            Return _OriginLocationCode
        End Get
        Set(ByVal value As String)
            _OriginLocationCode = value
        End Set
    End Property


    Public Property DestinationLocationCode() As String
        Get
            Return _DestinationLocationCode
        End Get
        Set(ByVal value As String)
            _DestinationLocationCode = value
        End Set
    End Property

    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    Public Property HAWBDimensions() As String
        Get
            Return _HAWBDimensions
        End Get
        Set(ByVal value As String)
            _HAWBDimensions = value
        End Set
    End Property

    Public Property AdditionalAmtDescription() As String
        Get
            Return _AdditionalAmtDescription
        End Get
        Set(ByVal value As String)
            _AdditionalAmtDescription = value
        End Set
    End Property

    Public Property PickupBy() As String
        Get
            Return _PickupBy
        End Get
        Set(ByVal value As String)
            _PickupBy = value
        End Set
    End Property

    Public Property Vessel() As String
        Get
            Return _Vessel
        End Get
        Set(ByVal value As String)
            _Vessel = value
        End Set
    End Property

    Public Property PreCarriageBy() As String
        Get
            Return _PreCarriageBy
        End Get
        Set(ByVal value As String)
            _PreCarriageBy = value
        End Set
    End Property

    Public Property PlaceOfReceipt() As String
        Get
            Return _PlaceOfReceipt
        End Get
        Set(ByVal value As String)
            _PlaceOfReceipt = value
        End Set
    End Property

    Public Property PlaceOfDelivery() As String
        Get
            Return _PlaceOfDelivery
        End Get
        Set(ByVal value As String)
            _PlaceOfDelivery = value
        End Set
    End Property

    Public Property MarksAndNumbers() As String
        Get
            Return _MarksAndNumbers
        End Get
        Set(ByVal value As String)
            _MarksAndNumbers = value
        End Set
    End Property

    Public Property Logistics() As Boolean?
        Get
            Return _Logistics
        End Get
        Set(ByVal value As Boolean?)
            _Logistics = value
        End Set
    End Property

    Public Property ForeignHAWBNumber() As String
        Get
            Return _ForeignHAWBNumber
        End Get
        Set(ByVal value As String)
            _ForeignHAWBNumber = value
        End Set
    End Property

    Public Property SRNNo() As String
        Get
            Return _SRNNo
        End Get
        Set(ByVal value As String)
            _SRNNo = value
        End Set
    End Property

    ''' <summary>
    ''' Under Option Strict On, assigning an Integer needs CShort first. For example, CShort(40000)
    ''' throws before this setter runs.
    ''' </summary>
    Public Property AddressVerification() As Int16
        Get
            Return _AddressVerification
        End Get
        Set(ByVal value As Int16)
            _AddressVerification = value
        End Set
    End Property

    Public Property ReturnedHAWBNo() As String
        Get
            Return _ReturnedHAWBNo
        End Get
        Set(ByVal value As String)
            _ReturnedHAWBNo = value
        End Set
    End Property

    Public Property ThirdPartyEntity() As String
        Get
            Return _ThirdPartyEntity
        End Get
        Set(ByVal value As String)
            _ThirdPartyEntity = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of Wgt_Charge. Reading this one never falls back to the other.
    ''' </summary>
    Public Property WgtCharge() As Double
        Get
            ' Copying Wgt_Charge into this Double widens the rounded Single. A charge of 0.1 held
            ' as Single reads here as 0.100000001490116.
            Return _WgtCharge
        End Get
        Set(ByVal value As Double)
            _WgtCharge = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of Collect_Amt. Returns 0, not Nothing, when unset.
    ''' </summary>
    Public Property CollectAmount() As Double
        Get
            ' Copying Collect_Amt into this property needs a choice for Nothing, for example
            ' Collect_Amt.GetValueOrDefault(), which turns Nothing into 0.
            Return _CollectAmount
        End Get
        Set(ByVal value As Double)
            _CollectAmount = value
        End Set
    End Property

    Public Property FreightRates() As String
        Get
            Return _FreightRates
        End Get
        Set(ByVal value As String)
            _FreightRates = value
        End Set
    End Property

    Public Property Comments() As String
        Get
            Return _Comments
        End Get
        Set(ByVal value As String)
            _Comments = value
        End Set
    End Property

    Public Property CollectionGuid() As System.Guid?
        Get
            Return _CollectionGuid
        End Get
        Set(ByVal value As System.Guid?)
            _CollectionGuid = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when unset, while Dimensions returns Nothing.
    ''' </summary>
    Public Property Cube() As Single
        Get
            Return _Cube
        End Get
        Set(ByVal value As Single)
            _Cube = value
        End Set
    End Property

    Public Property CubeUnit() As String
        Get
            Return _CubeUnit
        End Get
        Set(ByVal value As String)
            _CubeUnit = value
        End Set
    End Property

    ''' <summary>
    ''' DueDate &lt; IssueDate gives Nothing when either date is unset, so an If using it skips its
    ''' body.
    ''' </summary>
    Public Property DueDate() As Date?
        Get
            Return _DueDate
        End Get
        Set(ByVal value As Date?)
            _DueDate = value
        End Set
    End Property

    ''' <summary>
    ''' Setter takes a Byte, so callers must convert first, and values above 255 fail in that
    ''' conversion.
    ''' </summary>
    Public Property TransportType() As Byte
        Get
            Return _TransportType
        End Get
        Set(ByVal value As Byte)
            _TransportType = value
        End Set
    End Property

    Public Property Origin_Port() As String
        Get
            Return _Origin_Port
        End Get
        Set(ByVal value As String)
            _Origin_Port = value
        End Set
    End Property

    Public Property PortOfLoading() As String
        Get
            Return _PortOfLoading
        End Get
        Set(ByVal value As String)
            _PortOfLoading = value
        End Set
    End Property

    Public Property PortOfDischarge() As String
        Get
            Return _PortOfDischarge
        End Get
        Set(ByVal value As String)
            _PortOfDischarge = value
        End Set
    End Property

    Public Property NumberOfOriginals() As String
        Get
            Return _NumberOfOriginals
        End Get
        Set(ByVal value As String)
            _NumberOfOriginals = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts any Date?, including dates after DueDate. No order between the two is enforced.
    ''' </summary>
    Public Property IssueDate() As Date?
        Get
            Return _IssueDate
        End Get
        Set(ByVal value As Date?)
            _IssueDate = value
        End Set
    End Property

    Public Property CustomsReference() As String
        Get
            Return _CustomsReference
        End Get
        Set(ByVal value As String)
            _CustomsReference = value
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property

    Public Property ShipperMobile() As String
        Get
            Return _ShipperMobile
        End Get
        Set(ByVal value As String)
            _ShipperMobile = value
        End Set
    End Property

    Public Property ConsigneeMobile() As String
        Get
            Return _ConsigneeMobile
        End Get
        Set(ByVal value As String)
            _ConsigneeMobile = value
        End Set
    End Property

    Public Property ThirdPartyMobile() As String
        Get
            Return _ThirdPartyMobile
        End Get
        Set(ByVal value As String)
            _ThirdPartyMobile = value
        End Set
    End Property

    Public Property AOG() As Boolean?
        Get
            Return _AOG
        End Get
        Set(ByVal value As Boolean?)
            _AOG = value
        End Set
    End Property

    Public Property Scheme() As Int16
        Get
            Return _Scheme
        End Get
        Set(ByVal value As Int16)
            _Scheme = value
        End Set
    End Property

    ''' <summary>
    ''' The brackets escape the identifier and are not part of the name callers use.
    ''' </summary>
    Public Property [Import]() As Boolean
        Get
            Return _Import
        End Get
        Set(ByVal value As Boolean)
            _Import = value
        End Set
    End Property

    Public Property CustomsDeclarationID() As Int32
        Get
            Return _CustomsDeclarationID
        End Get
        Set(ByVal value As Int32)
            _CustomsDeclarationID = value
        End Set
    End Property

    Public Property Shpr_Telephone2() As String
        Get
            Return _Shpr_Telephone2
        End Get
        Set(ByVal value As String)
            _Shpr_Telephone2 = value
        End Set
    End Property

    Public Property Shpr_Mobile() As String
        Get
            Return _Shpr_Mobile
        End Get
        Set(ByVal value As String)
            _Shpr_Mobile = value
        End Set
    End Property

    Public Property Cons_Telephone2() As String
        Get
            Return _Cons_Telephone2
        End Get
        Set(ByVal value As String)
            _Cons_Telephone2 = value
        End Set
    End Property

    Public Property Cons_Mobile() As String
        Get
            Return _Cons_Mobile
        End Get
        Set(ByVal value As String)
            _Cons_Mobile = value
        End Set
    End Property

    Public Property Thirdparty_Telephone2() As String
        Get
            Return _Thirdparty_Telephone2
        End Get
        Set(ByVal value As String)
            _Thirdparty_Telephone2 = value
        End Set
    End Property

    Public Property Thirdparty_Mobile() As String
        Get
            Return _Thirdparty_Mobile
        End Get
        Set(ByVal value As String)
            _Thirdparty_Mobile = value
        End Set
    End Property

    Public Property CustomsStatus() As String
        Get
            Return _CustomsStatus
        End Get
        Set(ByVal value As String)
            _CustomsStatus = value
        End Set
    End Property

    Public Property IssuingAgentSignature() As String
        Get
            Return _IssuingAgentSignature
        End Get
        Set(ByVal value As String)
            _IssuingAgentSignature = value
        End Set
    End Property

    Public Property IncoTermPlaceOfDelivery() As String
        Get
            Return _IncoTermPlaceOfDelivery
        End Get
        Set(ByVal value As String)
            _IncoTermPlaceOfDelivery = value
        End Set
    End Property

    Public Property SecurityStatus() As String
        Get
            Return _SecurityStatus
        End Get
        Set(ByVal value As String)
            _SecurityStatus = value
        End Set
    End Property

    Public Property SecurityStatusComment() As String
        Get
            Return _SecurityStatusComment
        End Get
        Set(ByVal value As String)
            _SecurityStatusComment = value
        End Set
    End Property

    Public Property HazardousMaterialsCodes() As String
        Get
            Return _HazardousMaterialsCodes
        End Get
        Set(ByVal value As String)
            _HazardousMaterialsCodes = value
        End Set
    End Property

    Public Property Shpr_Details() As String
        Get
            Return _Shpr_Details
        End Get
        Set(ByVal value As String)
            _Shpr_Details = value
        End Set
    End Property

    Public Property Cons_Details() As String
        Get
            Return _Cons_Details
        End Get
        Set(ByVal value As String)
            _Cons_Details = value
        End Set
    End Property

    Public Property GoodsValueCurrency() As String
        Get
            Return _GoodsValueCurrency
        End Get
        Set(ByVal value As String)
            _GoodsValueCurrency = value
        End Set
    End Property

    Public Property EntryType() As String
        Get
            Return _EntryType
        End Get
        Set(ByVal value As String)
            _EntryType = value
        End Set
    End Property

    Public Property OrgPortCountry() As String
        Get
            Return _OrgPortCountry
        End Get
        Set(ByVal value As String)
            _OrgPortCountry = value
        End Set
    End Property

    Public Property DestPortCountry() As String
        Get
            Return _DestPortCountry
        End Get
        Set(ByVal value As String)
            _DestPortCountry = value
        End Set
    End Property

    Public Property NotifyAddressDetails() As String
        Get
            Return _NotifyAddressDetails
        End Get
        Set(ByVal value As String)
            _NotifyAddressDetails = value
        End Set
    End Property

    Public Property StatusSeaFreight() As Int32
        Get
            Return _StatusSeaFreight
        End Get
        Set(ByVal value As Int32)
            _StatusSeaFreight = value
        End Set
    End Property

    Public Property FreightPayableAt() As String
        Get
            Return _FreightPayableAt
        End Get
        Set(ByVal value As String)
            _FreightPayableAt = value
        End Set
    End Property

    ''' <summary>
    ''' Decimal? also lifts arithmetic. Longitude + 1 is Nothing when unset, and reading .Value then
    ''' throws InvalidOperationException.
    ''' </summary>
    Public Property Cons_Address_Longitude() As Decimal?
        Get
            Return _Cons_Address_Longitude
        End Get
        Set(ByVal value As Decimal?)
            _Cons_Address_Longitude = value
        End Set
    End Property

    Public Property Cons_Address_Latitude() As Decimal?
        Get
            Return _Cons_Address_Latitude
        End Get
        Set(ByVal value As Decimal?)
            _Cons_Address_Latitude = value
        End Set
    End Property

    Public Property TotalCostCurrency() As String
        Get
            Return _TotalCostCurrency
        End Get
        Set(ByVal value As String)
            _TotalCostCurrency = value
        End Set
    End Property

    ''' <summary>
    ''' TotalSelling - TotalCost gives Nothing when either is unset. Because the currencies are not
    ''' compared, the subtraction runs even when TotalCostCurrency and TotalSellingCurrency differ.
    ''' </summary>
    Public Property TotalCost() As Double?
        Get
            Return _TotalCost
        End Get
        Set(ByVal value As Double?)
            _TotalCost = value
        End Set
    End Property

    Public Property TotalSellingCurrency() As String
        Get
            Return _TotalSellingCurrency
        End Get
        Set(ByVal value As String)
            _TotalSellingCurrency = value
        End Set
    End Property

    ''' <summary>
    ''' Double? holds values such as 1234567.891 exactly enough for about 15 significant digits. The
    ''' Single amounts would store that same number as 1234567.875.
    ''' </summary>
    Public Property TotalSelling() As Double?
        Get
            Return _TotalSelling
        End Get
        Set(ByVal value As Double?)
            _TotalSelling = value
        End Set
    End Property

    ''' <summary>
    ''' Declared without the empty parentheses and ByVal used by the other properties. Both forms
    ''' produce the same kind of property.
    ''' </summary>
    Public Property Special_Handling_Info As String
        Get
            Return _Special_Handling_Info
        End Get
        Set(value As String)
            _Special_Handling_Info = value
        End Set
    End Property

End Class
