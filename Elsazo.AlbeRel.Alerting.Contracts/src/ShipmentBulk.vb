''' <summary>
''' Holds one shipment's data as a flat set of auto-properties with no behaviour, grouped by party
''' prefixes (ThirdParty_, Cons_, Shpr_) alongside charge, weight, port and status fields. All state
''' lives in the instance. Nothing here validates, computes or keeps one property in step with
''' another, so callers fill it and readers take values as set. Defaults come from property
''' initializers that run on each construction, so date stamps and fixed strings are in place before
''' any caller code touches the object. Nullable members without an initializer start as Nothing,
''' which lets a reader tell "not supplied" apart from a zero or False value.
''' </summary>
Public Class ShipmentBulk
    ''' <summary>
    ''' Member initializers run after this MyBase.New call inside the constructor, so every new
    ''' instance gets the defaults below, including fresh Now values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    Public Property Accounting_Info As String
    Public Property Acct_Name As String
    Public Property Acct_No As String
    Public Property AdditionalAmtDescription As String
    ''' <summary>
    ''' Short, so a wider integer outside -32768 to 32767 fails with an overflow when assigned here.
    ''' </summary>
    Public Property AddressVerification As Short = 0
    Public Property AOG As Boolean?
    ''' <summary>
    ''' Nullable but initialized to False, so a new instance reads False rather than Nothing. It
    ''' only becomes unknown if a caller assigns Nothing explicitly.
    ''' </summary>
    Public Property AsAgreed As Boolean? = False
    Public Property BagGUID As Guid?
    Public Property BeyondDestination As Integer = 0
    Public Property BeyondOrigin As Integer = 0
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
    ''' Single keeps about seven significant digits: 12345678.9 assigned here reads back as
    ''' 12345679. The same limit applies to the other Single amounts and weights.
    ''' </summary>
    Public Property Carriage_Value As Single?
    Public Property Cash_Cur As String
    Public Property Cash_Value As Single = 0
    Public Property COD_Cur As String
    Public Property COD_Value As Single = 0
    ''' <summary>
    ''' Collect_Amt and CollectAmount are independent auto-properties of different types, both
    ''' defaulting to 0. Setting one leaves the other unchanged.
    ''' </summary>
    Public Property Collect_Amt As Single? = 0
    Public Property Collect_Cur As String
    Public Property CollectAmount As Double = 0
    Public Property CollectionGuid As Guid?
    Public Property Comments As String
    ''' <summary>
    ''' New instances carry the literal "Documents" until a caller overwrites it.
    ''' </summary>
    Public Property Commodity_Desc As String = "Documents"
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
    ''' Integer IDs like this default to 0 rather than Nothing, so a reader cannot tell an unset ID
    ''' from an explicit 0.
    ''' </summary>
    Public Property ConsigneeID As Integer = 0
    ''' <summary>
    ''' ConsigneeMobile is stored separately from Cons_Mobile, and nothing copies one into the
    ''' other.
    ''' </summary>
    Public Property ConsigneeMobile As String
    Public Property ConsigneeTeamID As Integer = 0
    Public Property ConsolGUID As Guid?
    Public Property Created_By As String
    ''' <summary>
    ''' Now is local time taken when the instance is built, so objects created in a batch carry
    ''' slightly different stamps. The same applies to Mod_Date and Pickup_Date.
    ''' </summary>
    Public Property Created_Date As DateTime? = Now
    Public Property Cube As Single = 0
    Public Property CubeUnit As String
    Public Property Currency_Code As String
    Public Property Customs_Cur As String
    Public Property Customs_Value As Single? = 0
    Public Property CustomsDeclarationID As Integer = 0
    Public Property CustomsReference As String
    Public Property CustomsStatus As String
    Public Property Dest_Port As String
    Public Property Dest_Station As String
    Public Property DestinationLocationCode As String
    Public Property DestPortCountry As String
    Public Property Dimensions As Single?
    Public Property DueDate As DateTime?
    Public Property Entity As Integer = 0
    Public Property EntryType As String
    Public Property Err_Description As String
    Public Property Exchange_Rate As Single?
    Public Property ForeignHAWBNumber As String
    Public Property FreightRates As String
    Public Property Goods_Value As Single?
    Public Property GoodsValueCurrency As String
    ''' <summary>
    ''' Not nullable and without an initializer, so a new instance carries no generated identifier
    ''' and callers must assign one.
    ''' </summary>
    Public Property GUID As Guid
    Public Property GUILocked As Boolean = False
    Public Property Handling_Info As String
    Public Property HAWBDimensions As String
    Public Property Hazardous As Boolean?
    Public Property HazardousMaterialsCodes As String
    Public Property Import As Boolean = False
    Public Property IncoTermPlaceOfDelivery As String
    Public Property IndividualContainer_No As String
    Public Property AlbeRelID As Integer?
    Public Property Insurance_Cur As String
    Public Property Insurance_Value As Single = 0
    Public Property InsuranceRequired As Boolean?
    Public Property IssueDate As DateTime?
    Public Property Issuing_Place As String
    Public Property IssuingAgentSignature As String
    Public Property LegalizationRequired As Boolean?
    Public Property LetterofCreditRequired As Boolean?

    Public Property Logistics As Boolean? = False
    Public Property MarksAndNumbers As String
    Public Property Mod_By As String
    Public Property Mod_Date As DateTime? = Now
    Public Property Notes As String
    Public Property NotifyAddressDetails As String
    Public Property NumberOfOriginals As String
    Public Property Org_Station As String
    Public Property OrgPortCountry As String
    Public Property Origin_Port As String
    Public Property OriginLocationCode As String
    Public Property OtherChargesText As String
    Public Property Others_PPD As Boolean? = True
    Public Property Package_Type As String
    Public Property PackingRequired As Boolean?
    Public Property Pay_Method As String
    Public Property Pay_Type As String
    Public Property Perishable As Boolean?
    ''' <summary>
    ''' Unlike Created_Date and Mod_Date, this DateTime is not nullable. It can never be cleared to
    ''' Nothing and always holds a date.
    ''' </summary>
    Public Property Pickup_Date As DateTime = Now
    Public Property Pickup_Loc As String
    Public Property PickupBy As String
    Public Property PickupID As Integer?
    Public Property PickupNo As String
    Public Property PickupRequestEntity As String
    ''' <summary>
    ''' Starts at 1 rather than Nothing, so a piece count is present even when the caller supplies
    ''' none.
    ''' </summary>
    Public Property Pieces As Integer? = 1
    Public Property PlaceOfDelivery As String
    Public Property PlaceOfReceipt As String
    Public Property PO_No As String
    Public Property PortOfDischarge As String
    Public Property PortOfLoading As String
    Public Property PreCarriageBy As String
    Public Property PrepaidRangeID As Integer = 0
    ''' <summary>
    ''' Defaults to "EXP", and Type below defaults to "I". A caller wanting any other value has to
    ''' overwrite them after construction.
    ''' </summary>
    Public Property Prod_Group As String = "EXP"
    Public Property Prod_Type As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Remarks As String
    Public Property ReturnedHAWBNo As String
    Public Property Scheme As Short = 0
    Public Property Seal_No As String
    Public Property SecurityStatus As String
    Public Property SecurityStatusComment As String
    Public Property Services As String
    Public Property ShipperID As Integer = 0
    Public Property ShipperMobile As String
    Public Property ShipperTeamID As Integer = 0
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
    Public Property SourceID As Integer = 1
    Public Property Special_Instructions As String
    Public Property SRN_No As String
    ''' <summary>
    ''' SRNNo and SRN_No are separate strings, and nothing keeps them equal.
    ''' </summary>
    Public Property SRNNo As String
    Public Property SRRStatus As Integer = 0
    Public Property Status As Integer? = 0
    Public Property StatusSeaFreight As Integer = 0
    Public Property Storage_Place As String
    Public Property ThirdPartyEntity As String
    Public Property ThirdPartyID As Integer = 0
    Public Property ThirdPartyMobile As String
    Public Property ThirdPartyTeamID As Integer = 0
    ''' <summary>
    ''' Byte, so only 0 to 255 fit. A larger integer assigned here fails with an overflow.
    ''' </summary>
    Public Property TransportType As Byte = 0
    Public Property Type As String = "I"
    Public Property Vessel As String
    Public Property Waybill_No As String
    ''' <summary>
    ''' Wgt_Actual and Wgt_Charge start at 0 rather than Nothing. WgtCharge below is a separate
    ''' Double and is not kept in step with Wgt_Charge.
    ''' </summary>
    Public Property Wgt_Actual As Single? = 0
    Public Property Wgt_Charge As Single? = 0
    ''' <summary>
    ''' Defaults to "KG". No code here converts the weight values when this string changes.
    ''' </summary>
    Public Property Wgt_Unit As String = "KG"
    Public Property WgtCharge As Double = 0
    ''' <summary>
    ''' Like Others_PPD, this defaults to True, so a reader sees True unless a caller sets False or
    ''' Nothing.
    ''' </summary>
    Public Property WtVal_PPD As Boolean? = True

End Class
