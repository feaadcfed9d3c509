''' <summary>
''' A plain data record holding one shipment's fields: shipper, consignee and third-party contact
''' blocks, references, routing ports and stations, money amounts with their currencies, weights,
''' customs and security fields, and audit stamps. It has no methods, constructors or validation,
''' and every member is a read-write auto-property, so the class enforces no rules between fields
''' and accepts any value its types allow. Whether a field can record "not supplied" depends on its
''' type. Nullable members can hold Nothing, while plain Integer, Single, Boolean and Date members
''' fall back to their defaults (zero, False or Date.MinValue) when never set.
''' </summary>
Public Class DeletedShipment
    Public Property Accounting_Info As String
    Public Property Acct_Name As String
    Public Property Acct_No As String
    Public Property AdditionalAmtDescription As String
    ''' <summary>
    ''' A 16-bit signed value, limited to -32768 through 32767. A larger Integer put here through
    ''' CShort throws OverflowException instead of wrapping.
    ''' </summary>
    Public Property AddressVerification As Int16
    ''' <summary>
    ''' A nullable Boolean has three states: True, False, and Nothing for "not given". Code reading
    ''' it must check HasValue or compare with Nothing before using the value.
    ''' </summary>
    Public Property AOG As System.Nullable(Of Boolean)
    Public Property AsAgreed As System.Nullable(Of Boolean)
    Public Property BagGUID As System.Nullable(Of System.Guid)
    ''' <summary>
    ''' A plain Integer starts at 0 when unset, so 0 cannot be told apart from a deliberately stored
    ''' zero.
    ''' </summary>
    Public Property BeyondDestination As Integer
    Public Property BeyondOrigin As Integer
    ''' <summary>
    ''' The ThirdParty_* strings are independent auto-properties. Nothing keeps the name, address
    ''' and account fields consistent with one another or with ThirdPartyID below.
    ''' </summary>
    Public Property ThirdParty As String
    Public Property ThirdParty_Acct_No As String
    Public Property ThirdParty_Address1 As String
    Public Property ThirdParty_AttnOf As String
    Public Property ThirdParty_City As String
    Public Property ThirdParty_Country As String
    Public Property ThirdParty_Email As String
    Public Property ThirdParty_Fax As String
    Public Property ThirdParty_FocusAcct As String
    Public Property ThirdParty_Mobile As String
    Public Property ThirdParty_Name As String
    Public Property ThirdParty_Name2 As String
    Public Property ThirdParty_PostalCode As String
    Public Property ThirdParty_Ref As String
    Public Property ThirdParty_Ref2 As String
    Public Property ThirdParty_State As String
    Public Property ThirdParty_Telephone As String
    Public Property ThirdParty_Telephone2 As String
    ''' <summary>
    ''' Single keeps about seven significant digits. For example, 123456.78 is stored as
    ''' 123456.78125, so large amounts lose their cents once widened or summed.
    ''' </summary>
    Public Property Carriage_Value As System.Nullable(Of Single)
    Public Property Cash_Cur As String
    ''' <summary>
    ''' Unlike Carriage_Value, this amount is not nullable, so a missing cash value reads as 0 and
    ''' cannot be told apart from a stated zero.
    ''' </summary>
    Public Property Cash_Value As Single
    Public Property COD_Cur As String
    Public Property COD_Value As Single
    Public Property Collect_Amt As System.Nullable(Of Single)
    Public Property Collect_Cur As String
    ''' <summary>
    ''' This Double and the nullable Single Collect_Amt above are separate storage. Setting one
    ''' never updates the other.
    ''' </summary>
    Public Property CollectAmount As Double
    Public Property CollectionGuid As System.Nullable(Of System.Guid)
    Public Property Comments As String
    Public Property Commodity_Desc As String
    Public Property Commodity_Org As String
    Public Property Cons_Account As String
    Public Property Cons_Acct_No As String
    Public Property Cons_Address1 As String
    Public Property Cons_AttnOf As String
    Public Property Cons_City As String
    Public Property Cons_Country As String
    Public Property Cons_Details As String
    Public Property Cons_Email As String
    Public Property Cons_Fax As String
    Public Property Cons_FocusAcct As String
    Public Property Cons_Mobile As String
    Public Property Cons_Name As String
    Public Property Cons_PostalCode As String
    Public Property Cons_Ref As String
    Public Property Cons_Ref2 As String
    Public Property Cons_State As String
    Public Property Cons_Telephone As String
    Public Property Cons_Telephone2 As String
    ''' <summary>
    ''' The party IDs and team IDs are non-nullable, so 0 is what an unset ID reads as.
    ''' </summary>
    Public Property ConsigneeID As Integer
    Public Property ConsigneeMobile As String
    Public Property ConsigneeTeamID As Integer
    Public Property ConsolGUID As System.Nullable(Of System.Guid)
    Public Property Created_By As String
    Public Property Created_Date As System.Nullable(Of Date)
    Public Property Cube As Single
    Public Property CubeUnit As String
    Public Property Currency_Code As String
    Public Property Customs_Cur As String
    Public Property Customs_Value As System.Nullable(Of Single)
    Public Property CustomsDeclarationID As Integer
    Public Property CustomsReference As String
    Public Property CustomsStatus As String
    Public Property Dest_Port As String
    Public Property Dest_Station As String
    Public Property DestinationLocationCode As String
    Public Property DestPortCountry As String
    Public Property Dimensions As Nullable(Of Single)
    Public Property DueDate As System.Nullable(Of Date)
    Public Property Entity As Integer
    Public Property EntryType As String
    Public Property Err_Description As String
    ''' <summary>
    ''' "Single?" is shorthand for System.Nullable(Of Single), the same form as the longer
    ''' declarations used elsewhere in this class.
    ''' </summary>
    Public Property Exchange_Rate As Single?
    Public Property ForeignHAWBNumber As String
    Public Property FreightRates As String
    Public Property Goods_Value As Single?
    Public Property GoodsValueCurrency As String
    ''' <summary>
    ''' Assigning Nothing to a non-nullable Guid yields the type's default, the same value the
    ''' property would have with no initializer. Unlike BagGUID, this member has no separate "no
    ''' value" state.
    ''' </summary>
    Public Property GUID As Guid = Nothing
    Public Property GUILocked As Boolean
    Public Property Handling_Info As String
    Public Property HAWBDimensions As String
    Public Property Hazardous As Boolean?
    Public Property HazardousMaterialsCodes As String
    Public Property Import As Boolean
    Public Property IncoTermPlaceOfDelivery As String
    Public Property IndividualContainer_No As String
    ''' <summary>
    ''' Nullable, unlike SourceID and the other party IDs, so an absent value stays Nothing rather
    ''' than 0.
    ''' </summary>
    Public Property AlbeRelID As Integer?
    Public Property Insurance_Cur As String
    Public Property Insurance_Value As Single
    Public Property InsuranceRequired As Boolean?
    Public Property IssueDate As Date?
    Public Property Issuing_Place As String
    Public Property IssuingAgentSignature As String
    Public Property LegalizationRequired As Boolean?
    Public Property LetterofCreditRequired As Boolean?
    Public Property Logistics As Boolean?
    Public Property MarksAndNumbers As String
    Public Property Mod_By As String
    Public Property Mod_Date As Date?
    Public Property Notes As String
    Public Property NotifyAddressDetails As String
    ''' <summary>
    ''' Held as text, so no numeric range or format is checked when it is assigned.
    ''' </summary>
    Public Property NumberOfOriginals As String
    Public Property Org_Station As String
    Public Property OrgPortCountry As String
    Public Property Origin_Port As String
    Public Property OriginLocationCode As String
    Public Property OtherChargesText As String
    Public Property Others_PPD As Boolean?
    Public Property Package_Type As String
    Public Property PackingRequired As Boolean?
    Public Property Pay_Method As String
    Public Property Pay_Type As String
    Public Property Perishable As Boolean?
    ''' <summary>
    ''' A non-nullable Date. When never set it reads as Date.MinValue (midnight, 1 January of year
    ''' 1), whereas Created_Date and Mod_Date can hold Nothing.
    ''' </summary>
    Public Property Pickup_Date As Date
    Public Property Pickup_Loc As String
    Public Property PickupBy As String
    Public Property PickupID As Integer?
    Public Property PickupNo As String
    Public Property PickupRequestEntity As String
    ''' <summary>
    ''' A nullable Integer. Nothing here means the piece count was not supplied, which is distinct
    ''' from 0 pieces.
    ''' </summary>
    Public Property Pieces As Integer?
    Public Property PlaceOfDelivery As String
    Public Property PlaceOfReceipt As String
    Public Property PO_No As String
    Public Property PortOfDischarge As String
    Public Property PortOfLoading As String
    Public Property PreCarriageBy As String
    Public Property PrepaidRangeID As Integer
    Public Property Prod_Group As String
    Public Property Prod_Type As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Remarks As String
    Public Property ReturnedHAWBNo As String
    ''' <summary>
    ''' Also Int16 and non-nullable, so an unset scheme reads as 0.
    ''' </summary>
    Public Property Scheme As Int16
    Public Property Seal_No As String
    Public Property SecurityStatus As String
    Public Property SecurityStatusComment As String
    Public Property Services As String
    Public Property ShipperID As Integer
    Public Property ShipperMobile As String
    Public Property ShipperTeamID As Integer
    Public Property Shipping_Term As String
    Public Property Shpr_Account As String
    Public Property Shpr_Acct_No As String
    Public Property Shpr_Address1 As String
    Public Property Shpr_City As String
    Public Property Shpr_Country As String
    Public Property Shpr_Details As String
    Public Property Shpr_Email As String
    Public Property Shpr_Fax As String
    Public Property Shpr_FocusAcct As String
    Public Property Shpr_Mobile As String
    Public Property Shpr_Name As String
    Public Property Shpr_Name2 As String
    Public Property Shpr_PostalCode As String
    Public Property Shpr_Ref As String
    Public Property Shpr_Ref2 As String
    Public Property Shpr_SentBy As String
    Public Property Shpr_State As String
    Public Property Shpr_Telephone As String
    Public Property Shpr_Telephone2 As String
    Public Property Signatory As String
    Public Property Skeleton As Boolean?
    Public Property SourceID As Integer
    Public Property Special_Instructions As String
    ''' <summary>
    ''' SRN_No and SRNNo are two independent strings. Assigning one leaves the other unchanged.
    ''' </summary>
    Public Property SRN_No As String
    Public Property SRNNo As String
    Public Property SRRStatus As Integer
    ''' <summary>
    ''' Status is nullable, but SRRStatus above and StatusSeaFreight below default to 0 when unset.
    ''' </summary>
    Public Property Status As System.Nullable(Of Integer)
    Public Property StatusSeaFreight As Integer
    Public Property Storage_Place As String
    Public Property ThirdPartyEntity As String
    Public Property ThirdPartyID As Integer
    Public Property ThirdPartyMobile As String
    Public Property ThirdPartyTeamID As Integer
    ''' <summary>
    ''' A Byte holds only 0 through 255. CByte(300), for example, throws OverflowException rather
    ''' than storing a truncated value.
    ''' </summary>
    Public Property TransportType As Byte
    Public Property Type As String
    Public Property Vessel As String
    Public Property Waybill_No As String
    Public Property Wgt_Actual As System.Nullable(Of Single)
    Public Property Wgt_Charge As System.Nullable(Of Single)
    Public Property Wgt_Unit As String
    ''' <summary>
    ''' This Double is stored separately from the nullable Single Wgt_Charge. The two can hold
    ''' different charge weights for the same record.
    ''' </summary>
    Public Property WgtCharge As Double
    ''' <summary>
    ''' Another three-state flag, like Others_PPD. Nothing means the prepaid indication was not
    ''' given.
    ''' </summary>
    Public Property WtVal_PPD As Boolean?
End Class
