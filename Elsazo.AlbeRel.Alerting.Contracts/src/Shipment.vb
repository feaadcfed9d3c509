''' <summary>
''' Holds one shipment's data as a flat set of auto-implemented properties and has no behaviour of
''' its own: account and contact details for the shipper, consignee and third party, grouped by
''' prefix, plus routing, customs, money, weight and status fields and two child lists. Field
''' initializers set a new instance's starting state, so a freshly constructed object already has
''' fixed text codes, numeric zeros and three clock readings taken at construction, while every
''' reference and every nullable without an initializer is Nothing. Callers fill in the rest by
''' assignment, and nothing here validates, links or recomputes fields.
''' </summary>
Public Class Shipment
  Public Property Accounting_Info As String
  Public Property Acct_Name As String
  Public Property Acct_No As String
  Public Property AdditionalAmtDescription As String
  Public Property AddressVerification As Short = 0
  Public Property AOG As System.Nullable(Of Boolean)
  ''' <summary>
  ''' This nullable Boolean starts at False rather than Nothing, so it reads as an explicit "no"
  ''' until a caller sets it to True or clears it to Nothing; Logistics follows the same pattern.
  ''' </summary>
  Public Property AsAgreed As System.Nullable(Of Boolean) = False
  Public Property BagGUID As System.Nullable(Of System.Guid)
  Public Property BeyondDestination As Integer = 0
  Public Property BeyondOrigin As Integer = 0
  ''' <summary>
  ''' The third-party contact fields are independent strings; none is required or checked here, so
  ''' any of them may stay Nothing.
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
  ''' This nullable Single has no initializer, so it stays Nothing until set, unlike Cash_Value and
  ''' COD_Value below, which are plain Single and start at 0.
  ''' </summary>
  Public Property Carriage_Value As System.Nullable(Of Single)
  Public Property Cash_Cur As String
  ''' <summary>
  ''' Single keeps about seven significant digits, so 12345678.9 assigned here is stored as
  ''' 12345679.
  ''' </summary>
  Public Property Cash_Value As Single = 0
  Public Property COD_Cur As String
  Public Property COD_Value As Single = 0
  ''' <summary>
  ''' Starting at 0 rather than Nothing means an untouched instance can't be told apart from one
  ''' explicitly set to zero; the Double CollectAmount two lines below is stored separately and
  ''' isn't kept in step with this one.
  ''' </summary>
  Public Property Collect_Amt As System.Nullable(Of Single) = 0
  Public Property Collect_Cur As String
  Public Property CollectAmount As Double = 0
  Public Property CollectionGuid As System.Nullable(Of System.Guid)
  Public Property Comments As String
  ''' <summary>
  ''' Starts as "Documents", so a caller describing other goods must overwrite it.
  ''' </summary>
  Public Property Commodity_Desc As String = "Documents"
  Public Property Commodity_Org As String
  Public Property Cons_Account As String
  Public Property Cons_Acct_No As String
  ''' <summary>
  ''' The consignee address fields parallel the shipper and third-party blocks but are separate
  ''' strings, and nothing here copies or fills them from one another.
  ''' </summary>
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
  Public Property ConsigneeID As Integer = 0
  Public Property ConsigneeMobile As String
  Public Property ConsigneeTeamID As Integer = 0
  Public Property ConsolGUID As System.Nullable(Of System.Guid)
  Public Property Created_By As String
  ''' <summary>
  ''' Now is evaluated when the instance is constructed and gives local time; Created_Date, Mod_Date
  ''' and Pickup_Date each take their own reading, so they can differ by a few ticks.
  ''' </summary>
  Public Property Created_Date As System.Nullable(Of System.DateTime) = Now
  Public Property Cube As Single = 0
  Public Property CubeUnit As String
  Public Property Currency_Code As String
  Public Property Customs_Cur As String
  Public Property Customs_Value As System.Nullable(Of Single) = 0
  Public Property CustomsDeclarationID As Integer = 0
  Public Property CustomsReference As String
  Public Property CustomsStatus As String
  Public Property Dest_Port As String
  Public Property Dest_Station As String
  Public Property DestinationLocationCode As String
  Public Property DestPortCountry As String
  Public Property Dimensions As System.Nullable(Of Single)
  Public Property DueDate As System.Nullable(Of DateTime)
  Public Property Entity As Integer = 0
  Public Property EntryType As String
  Public Property Err_Description As String
  Public Property Exchange_Rate As System.Nullable(Of Single)
  Public Property ForeignHAWBNumber As String
  Public Property FreightRates As String
  Public Property Goods_Value As System.Nullable(Of Single)
  Public Property GoodsValueCurrency As String
  ''' <summary>
  ''' Not nullable and without an initializer, so no identifier is generated here; callers must
  ''' assign one.
  ''' </summary>
  Public Property GUID As System.Guid
  Public Property GUILocked As Boolean = False
  Public Property Handling_Info As String
  Public Property HAWBDimensions As String
  Public Property Hazardous As System.Nullable(Of Boolean)
  Public Property HazardousMaterialsCodes As String
  Public Property Import As Boolean = False
  Public Property IncoTermPlaceOfDelivery As String
  Public Property IndividualContainer_No As String
  Public Property AlbeRelID As System.Nullable(Of Integer)
  Public Property Insurance_Cur As String
  Public Property Insurance_Value As Single = 0
  Public Property InsuranceRequired As System.Nullable(Of Boolean)
  Public Property IssueDate As System.Nullable(Of DateTime)
  Public Property Issuing_Place As String
  Public Property IssuingAgentSignature As String
  Public Property LegalizationRequired As System.Nullable(Of Boolean)
  Public Property LetterofCreditRequired As System.Nullable(Of Boolean)
  Public Property Logistics As System.Nullable(Of Boolean) = False
  Public Property MarksAndNumbers As String
  Public Property Mod_By As String
  Public Property Mod_Date As System.Nullable(Of System.DateTime) = Now
  Public Property Notes As String
  Public Property NotifyAddressDetails As String
  Public Property NumberOfOriginals As String
  Public Property Org_Station As String
  Public Property OrgPortCountry As String
  Public Property Origin_Port As String
  Public Property OriginLocationCode As String
  Public Property OtherChargesText As String
  ''' <summary>
  ''' This nullable Boolean defaults to True, as does WtVal_PPD, and each can still be set to False
  ''' or Nothing.
  ''' </summary>
  Public Property Others_PPD As System.Nullable(Of Boolean) = True
  Public Property Package_Type As String
  Public Property PackingRequired As System.Nullable(Of Boolean)
  Public Property Pay_Method As String
  Public Property Pay_Type As String
  Public Property Perishable As System.Nullable(Of Boolean)
  Public Property Pickup_Date As DateTime = Now
  Public Property Pickup_Loc As String
  Public Property PickupBy As String
  Public Property PickupID As System.Nullable(Of Integer)
  Public Property PickupNo As String
  Public Property PickupRequestEntity As String
  ''' <summary>
  ''' Starts at 1, so a new shipment counts one piece; because it is nullable, it can also be
  ''' cleared to Nothing.
  ''' </summary>
  Public Property Pieces As System.Nullable(Of Integer) = 1
  Public Property PlaceOfDelivery As String
  Public Property PlaceOfReceipt As String
  Public Property PO_No As String
  Public Property PortOfDischarge As String
  Public Property PortOfLoading As String
  Public Property PreCarriageBy As String
  Public Property PrepaidRangeID As Integer = 0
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
  Public Property Skeleton As System.Nullable(Of Boolean)
  Public Property SourceID As Integer = 1
  Public Property Special_Instructions As String
  Public Property SRN_No As String
  ''' <summary>
  ''' SRNNo and SRN_No are two distinct properties; assigning one leaves the other unchanged.
  ''' </summary>
  Public Property SRNNo As String
  Public Property SRRStatus As Integer = 0
  ''' <summary>
  ''' Starts at 0 rather than Nothing; StatusSeaFreight and SRRStatus are separate non-nullable
  ''' integers that also start at 0.
  ''' </summary>
  Public Property Status As System.Nullable(Of Integer) = 0
  Public Property StatusSeaFreight As Integer = 0
  Public Property Storage_Place As String
  Public Property ThirdPartyEntity As String
  Public Property ThirdPartyID As Integer = 0
  Public Property ThirdPartyMobile As String
  Public Property ThirdPartyTeamID As Integer = 0
  ''' <summary>
  ''' As a Byte, the stored value can only range from 0 to 255.
  ''' </summary>
  Public Property TransportType As Byte = 0
  ''' <summary>
  ''' Starts as "I"; like Prod_Group's "EXP", the text is stored as given and isn't checked against
  ''' any list.
  ''' </summary>
  Public Property Type As String = "I"
  Public Property Vessel As String
  Public Property Waybill_No As String
  ''' <summary>
  ''' The weight fields start at 0; Wgt_Unit starts as "KG" and is a separate string that nothing
  ''' here ties to these numbers.
  ''' </summary>
  Public Property Wgt_Actual As System.Nullable(Of Single) = 0
  Public Property Wgt_Charge As System.Nullable(Of Single) = 0
  Public Property Wgt_Unit As String = "KG"
  ''' <summary>
  ''' This Double is held apart from the nullable Single Wgt_Charge, so the two can carry different
  ''' values.
  ''' </summary>
  Public Property WgtCharge As Double = 0
  Public Property WtVal_PPD As System.Nullable(Of Boolean) = True

  ''' <summary>
  ''' The coordinates use nullable Decimal, so each stays Nothing until assigned and keeps its
  ''' assigned digits exactly instead of rounding to binary floating point.
  ''' </summary>
  Public Property ConsigneeLongitude As System.Nullable(Of Decimal)
  Public Property ConsigneeLatitude As System.Nullable(Of Decimal)

  ''' <summary>
  ''' Both lists start as Nothing rather than empty, so code that adds items must create the list
  ''' first, and code that reads them should check for Nothing before iterating.
  ''' </summary>
  Public Property Items As List(Of Item)
  Public Property Properties As List(Of ShipmentProperty)
End Class
