' Holds one waybill as a flat record: shipper and receiver details, customs and cash-on-delivery
' amounts, weights, product, charges, notification flags and the latest tracking values. Each
' value sits in a private field behind a plain get/set property, and the only logic is the
' four-place rounding on Customs_Value and COD_Value. Data contract serialization reads the
' DataMember properties plus four DataMember fields, while the Serializable marking lets
' field-based formatters copy all instance fields directly. No member reads another, so properties
' can be set in any order.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework


Namespace DataEntities

''' <summary>
''' Serializable lets field-based formatters copy every instance field, private ones included, under
''' its field name, while DataContract limits contract serialization to members marked DataMember;
''' renaming a private field affects the first form and renaming a DataMember property the second.
''' </summary>
<Serializable, DataContract, TableInfo("Waybills", "ID", True)>
Public Class WaybillRecord
  ''' <summary>
  ''' Backing fields for the properties below; each setter stores its value here unchanged except
  ''' the two rounded amounts, and unset fields keep the type default: Nothing for strings, 0 for
  ''' numbers, False for flags and Nothing for the nullable types.
  ''' </summary>
  Dim _waybill_No As String
  Dim _waybill_Ref As String
  Dim _shpr_Acct_No As String
  Dim _origin_Code As String
  Dim _dest_Code As String
  Dim _rcpt_ID As Integer
  Dim _rcpt_ContactID As Integer
  Dim _Rcpt_LookupRef As String
  Dim _rcpt_Ref As String
  Dim _rcpt_Name As String
  Dim _rcpt_Co_Dept As String
  Dim _rcpt_Addr1 As String
  Dim _rcpt_Addr2 As String
  Dim _rcpt_Addr3 As String
  Dim _rcpt_City As String
  Dim _rcpt_State As String
  Dim _rcpt_Country As String
  Dim _rcpt_Zip As String
  Dim _dimensions As String
  ''' <summary>
  ''' _collectionGUID is a Guid structure, so a record that never had CollectionGUID set carries
  ''' Guid.Empty rather than Nothing.
  ''' </summary>
  Dim _collectionGUID As Guid
  Dim _rcpt_Phone1 As String
  Dim _rcpt_Phone2 As String
  Dim _rcpt_Fax As String
  Dim _rcpt_Email As String
  Dim _customs_Value As Single
  Dim _customs_Currency As String
  Dim _description_Of_Goods As String
  Dim _ship_Date As Date?
  Dim _no_of_Pieces As Integer
  Dim _chargeable_Weight As Single
  Dim _shpt_Weight As Single
  Dim _weight_Unit As String
  Dim _shpt_Volume As Single
  Dim _volume_Unit As String
  Dim _product_Group As String
  Dim _product As String
  Dim _payment_method As String

  Dim _shpr_ID As Integer
  Dim _shpr_ContactID As Integer
  Dim _shpr_Ref_No As String
  Dim _shpr_Ref_No2 As String

  Dim _shpr_Name As String
  Dim _shpr_Company As String
  Dim _shpr_Dept As String
  Dim _shpr_Addr1 As String
  Dim _shpr_Addr2 As String
  Dim _shpr_Addr3 As String
  Dim _shpr_City As String
  Dim _shpr_State As String
  Dim _shpr_Country As String
  Dim _shpr_Zip As String
  Dim _shpr_Phone1 As String
  Dim _shpr_Phone2 As String
  Dim _shpr_Fax As String
  Dim _shpr_Email As String
  Dim _comments As String
  ''' <summary>
  ''' Nullable so that an absent discount or tax (Nothing) stays distinct from an explicit 0.
  ''' </summary>
  Dim _discount As Single?
  Dim _tax As Single?
  Dim _sentby_Login As String
  Dim _manifest_ID As Integer
  Dim _pickup_ID As Integer
  Dim _cOD_Value As Single
  Dim _cOD_Currency As String
  Dim _shpt_Status As Byte
  Dim _printed As Boolean
  Dim _validation_Error As String
  Dim _services As String

  Dim _charges_Wgt As Single
  Dim _charges_APX As Single
  Dim _charges_Other As Single
  Dim _total_Price As Decimal
  Dim _pricecurrency As String
  Dim _notify_Shipper_Shipping As Boolean
  Dim _notify_Receiver_Shipping As Boolean
  Dim _notify_Shipper_Delivery As Boolean
  Dim _notify_Receiver_Delivery As Boolean
  Dim _tracking_LastStatus As String
  Dim _tracking_LastComment As String
  Dim _tracking_LastLocation As String
  Dim _tracking_LastActionDate As Date?
  Dim _tracking_Pieces As Int16?
  Dim _tracking_DeliveredTo As String
  Dim _importBatchName As String
  Dim _last_Modified As Date
  Dim _ts As Date
  Dim _Rcpt_Acct_No As String
  Dim _AccountEntity As String
  Dim _ThirdParty_Acc_No
  Dim _Account_CountryCode As String
  Dim _CreatedBy As String
  Dim _ModifiedBy As String
  Dim _ScanToPrintKey As String
  Dim _PrintedFlag As Integer
  Dim _ShipperCountryName As String
  Dim _RangeType As Integer
  Dim _ShieldAmount As Single
  Dim _ShieldCurrency As String
  Dim _TaxPaid As Boolean
  Dim _ShipperTaxID As String
  Dim _ConsigneeTaxID As String
  Dim _InvoiceNumber As String
  Dim _InvoiceDate As String
  Dim _TaxAmount As Single
  Dim _ExporterType As String 'Invoice details for DDP
  Dim _Shipper_IOSS As String
  Dim _Shpr_EORI As String 'EORI
  Dim _Rcpt_EORI As String 'EORI
  Dim _ShortCode As String 'Short code of the waybill..

#Region "Derived Properties"
  ''' <summary>
  ''' These four fields carry DataMember themselves while their properties further down do not, so
  ''' contract serialization writes them under the field names, for example _ProductGroupName, and
  ''' reads them back without calling the property setters.
  ''' </summary>
  <DataMember()> Dim _ProductGroupName As String
  <DataMember()> Dim _ProductName As String
  <DataMember()> Dim _ManifestName As String
  <DataMember()> Dim _ReceiverCountryName As String

#End Region

#Region "Properties"

  ''' <summary>
  ''' TaxPaid is stored on its own; neither Tax nor TaxAmount reads or changes it.
  ''' </summary>
  <DataMember()> Public Property TaxPaid() As Boolean
    Set(ByVal value As Boolean)
      _TaxPaid = value
    End Set
    Get
      Return _TaxPaid
    End Get
  End Property

  ''' <summary>
  ''' ShipperTaxID and ConsigneeTaxID are free text with no format check; the setter keeps whatever
  ''' string is given, including Nothing.
  ''' </summary>
  <DataMember()> Public Property ShipperTaxID() As String
    Set(ByVal value As String)
      _ShipperTaxID = value
    End Set
    Get
      Return _ShipperTaxID
    End Get
  End Property

  <DataMember()> Public Property ConsigneeTaxID() As String
    Set(ByVal value As String)
      _ConsigneeTaxID = value
    End Set
    Get
      Return _ConsigneeTaxID
    End Get
  End Property


  ''' <summary>
  ''' InvoiceDate is a String, so no date parsing happens here, and sorting or comparing records by
  ''' it compares text, not dates.
  ''' </summary>
  <DataMember()> Public Property InvoiceDate() As String
    Set(ByVal value As String)
      _InvoiceDate = value
    End Set
    Get
      Return _InvoiceDate
    End Get
  End Property

  <DataMember()> Public Property InvoiceNumber() As String
    Set(ByVal value As String)
      _InvoiceNumber = value
    End Set
    Get
      Return _InvoiceNumber
    End Get
  End Property

  ''' <summary>
  ''' TaxAmount is a non-nullable Single, unlike Tax, so a record with no tax amount reads 0 and
  ''' cannot be told apart from an explicit zero.
  ''' </summary>
  <DataMember()> Public Property TaxAmount() As Single
    Set(ByVal value As Single)
      _TaxAmount = value
    End Set
    Get
      Return _TaxAmount
    End Get
  End Property

  <DataMember()> Public Property ExporterType() As String
    Set(ByVal value As String)
      _ExporterType = value
    End Set
    Get
      Return _ExporterType
    End Get
  End Property


  <DataMember()> Public Property Shipper_IOSS() As String
    Set(ByVal value As String)
      _Shipper_IOSS = value
    End Set
    Get
      Return _Shipper_IOSS
    End Get
  End Property

  ''' <summary>
  ''' ShieldAmount and ShieldCurrency are set separately; nothing here ties a nonzero amount to a
  ''' currency.
  ''' </summary>
  <DataMember()> Public Property ShieldAmount() As Single
    Set(ByVal value As Single)
      _ShieldAmount = value
    End Set
    Get
      Return _ShieldAmount
    End Get
  End Property

  <DataMember()> Public Property ShieldCurrency() As String
    Set(ByVal value As String)
      _ShieldCurrency = value
    End Set
    Get
      Return _ShieldCurrency
    End Get
  End Property

  ''' <summary>
  ''' RangeType is a plain Integer with no enum behind it here, so 0 is both the unset default and a
  ''' value that can be stored.
  ''' </summary>
  <DataMember()> Public Property RangeType() As Integer
    Set(ByVal value As Integer)
      _RangeType = value
    End Set
    Get
      Return _RangeType
    End Get
  End Property

  ''' <summary>
  ''' ShipperCountryName is a DataMember property, unlike ReceiverCountryName, whose value travels
  ''' in the contract through the _ReceiverCountryName field instead.
  ''' </summary>
  <DataMember()> Public Property ShipperCountryName() As String
    Set(ByVal value As String)
      _ShipperCountryName = value
    End Set
    Get
      Return _ShipperCountryName
    End Get
  End Property
  ''' <summary>
  ''' PrintedFlag is an Integer kept apart from the Boolean Printed; setting either property leaves
  ''' the other as it was.
  ''' </summary>
  <DataMember()> Public Property PrintedFlag() As Integer
    Set(ByVal value As Integer)
      _PrintedFlag = value
    End Set
    Get
      Return _PrintedFlag
    End Get
  End Property

  <DataMember()> Public Property ScanToPrintKey() As String
    Set(ByVal value As String)
      _ScanToPrintKey = value
    End Set
    Get
      Return _ScanToPrintKey
    End Get
  End Property

  ''' <summary>
  ''' CreatedBy and ModifiedBy are not filled automatically; each holds whatever was last assigned,
  ''' and Nothing on a new record.
  ''' </summary>
  <DataMember()> Public Property CreatedBy() As String
    Set(ByVal value As String)
      _CreatedBy = value
    End Set
    Get
      Return _CreatedBy
    End Get
  End Property

  <DataMember()> Public Property ModifiedBy() As String
    Set(ByVal value As String)
      _ModifiedBy = value
    End Set
    Get
      Return _ModifiedBy
    End Get
  End Property

  <DataMember()> Public Property Account_CountryCode() As String
    Set(ByVal value As String)
      _Account_CountryCode = value
    End Set
    Get
      Return _Account_CountryCode
    End Get
  End Property

  <DataMember()> Public Property ThirdParty_Acc_No() As String
    Set(ByVal value As String)
      _ThirdParty_Acc_No = value
    End Set
    Get
      Return _ThirdParty_Acc_No
    End Get
  End Property

  <DataMember()> Public Property AccountEntity() As String
    Set(ByVal value As String)
      _AccountEntity = value
    End Set
    Get
      Return _AccountEntity
    End Get
  End Property

  <DataMember()> Public Property Rcpt_Acct_No() As String
    Set(ByVal value As String)
      _Rcpt_Acct_No = value
    End Set
    Get
      Return _Rcpt_Acct_No
    End Get
  End Property


  ''' <summary>
  ''' ProductGroupName and the next three properties have no DataMember and wrap the DataMember
  ''' fields above, so renaming one of these properties leaves the contract unchanged, but renaming
  ''' its field changes the serialized member name.
  ''' </summary>
  Public Property ProductGroupName() As String
    Set(ByVal value As String)
      _ProductGroupName = value
    End Set
    Get
      Return _ProductGroupName
    End Get
  End Property

  Public Property ProductName() As String
    Set(ByVal value As String)
      _ProductName = value
    End Set
    Get
      Return _ProductName
    End Get
  End Property

  Public Property ManifestName() As String
    Set(ByVal value As String)
      _ManifestName = value
    End Set
    Get
      Return _ManifestName
    End Get
  End Property

  Public Property ReceiverCountryName() As String
    Set(ByVal value As String)

      _ReceiverCountryName = value
    End Set
    Get
      Return _ReceiverCountryName
    End Get
  End Property

  ''' <summary>
  ''' An unset CollectionGUID reads Guid.Empty, so test against Guid.Empty rather than Nothing to
  ''' find records with no GUID assigned.
  ''' </summary>
  <DataMember()> Public Property CollectionGUID() As System.Guid
    Set(ByVal value As Guid)
      _collectionGUID = value
    End Set
    Get
      Return _collectionGUID
    End Get
  End Property

  ''' <summary>
  ''' Dimensions is a single free-form String; no parsing or format check happens here.
  ''' </summary>
  <DataMember()> Public Property Dimensions() As String
    Set(ByVal value As String)
      _dimensions = value
    End Set
    Get
      Return _dimensions
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: False
  ''' </summary> 
  <DataMember()>
  Public Property Waybill_No() As String
    Set(ByVal value As String)
      ' The length and nullable notes in this and the following summaries are not enforced here:
      ' the setter stores any string unchanged, including a longer one or Nothing.
      _waybill_No = value
    End Set
    Get
      Return _waybill_No
    End Get
  End Property

  '''<summary>
  ''' Type: nvarchar; length : 15; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Waybill_Ref() As String
    Set(ByVal value As String)
      ' Waybill_Ref has its own field, separate from Waybill_No; changing one does not update the
      ' other.
      _waybill_Ref = value
    End Set
    Get
      Return _waybill_Ref
    End Get
  End Property


  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Acct_No() As String
    Set(ByVal value As String)
      _shpr_Acct_No = value
    End Set
    Get
      Return _shpr_Acct_No
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Origin_Code() As String
    Set(ByVal value As String)
      ' Origin_Code and Dest_Code are independent strings; nothing here compares them or ties them
      ' to Shpr_Country or Rcpt_Country.
      _origin_Code = value
    End Set
    Get
      Return _origin_Code
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Dest_Code() As String
    Set(ByVal value As String)
      _dest_Code = value
    End Set
    Get
      Return _dest_Code
    End Get
  End Property

  ''' <summary>
  ''' Type: int; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_ID() As Integer
    Set(ByVal value As Integer)
      ' Rcpt_ID and Rcpt_ContactID default to 0 when never set, so an unset receiver reads 0.
      _rcpt_ID = value
    End Set
    Get
      Return _rcpt_ID
    End Get
  End Property

  ''' <summary>
  ''' Type: int; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_ContactID() As Integer
    Set(ByVal value As Integer)
      _rcpt_ContactID = value
    End Set
    Get
      Return _rcpt_ContactID
    End Get
  End Property

  '''<summary>
  ''' Type: nvarchar; length : 30; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Ref() As String
    Set(ByVal value As String)
      _rcpt_Ref = value
    End Set
    Get
      Return _rcpt_Ref
    End Get
  End Property
  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_LookupRef() As String
    Set(ByVal value As String)
      ' Rcpt_LookupRef uses its own capitalised field, separate from _rcpt_Ref; the two are set
      ' and read independently.
      _Rcpt_LookupRef = value
    End Set
    Get
      Return _Rcpt_LookupRef
    End Get
  End Property


  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Name() As String
    Set(ByVal value As String)
      _rcpt_Name = value
    End Set
    Get
      Return _rcpt_Name
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Co_Dept() As String
    Set(ByVal value As String)
      _rcpt_Co_Dept = value
    End Set
    Get
      Return _rcpt_Co_Dept
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Addr1() As String
    Set(ByVal value As String)
      ' The three receiver address lines are separate fields with no joining or trimming; an empty
      ' middle line stays empty rather than moving later lines up.
      _rcpt_Addr1 = value
    End Set
    Get
      Return _rcpt_Addr1
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Addr2() As String
    Set(ByVal value As String)
      _rcpt_Addr2 = value
    End Set
    Get
      Return _rcpt_Addr2
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Addr3() As String
    Set(ByVal value As String)
      _rcpt_Addr3 = value
    End Set
    Get
      Return _rcpt_Addr3
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_City() As String
    Set(ByVal value As String)
      _rcpt_City = value
    End Set
    Get
      Return _rcpt_City
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 60; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_State() As String
    Set(ByVal value As String)
      _rcpt_State = value
    End Set
    Get
      Return _rcpt_State
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Country() As String
    Set(ByVal value As String)
      ' Rcpt_Country and ReceiverCountryName are separate fields; setting one leaves the other
      ' unchanged.
      _rcpt_Country = value
    End Set
    Get
      Return _rcpt_Country
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 10; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Zip() As String
    Set(ByVal value As String)
      _rcpt_Zip = value
    End Set
    Get
      Return _rcpt_Zip
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Phone1() As String
    Set(ByVal value As String)
      _rcpt_Phone1 = value
    End Set
    Get
      Return _rcpt_Phone1
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Phone2() As String
    Set(ByVal value As String)
      _rcpt_Phone2 = value
    End Set
    Get
      Return _rcpt_Phone2
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Fax() As String
    Set(ByVal value As String)
      _rcpt_Fax = value
    End Set
    Get
      Return _rcpt_Fax
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Rcpt_Email() As String
    Set(ByVal value As String)
      _rcpt_Email = value
    End Set
    Get
      Return _rcpt_Email
    End Get
  End Property

  ''' <summary>
  ''' Type: money; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Customs_Value() As Single
    Set(ByVal value As Single)
      ' Math.Round has no Single overload, so value widens to Double, rounds to four decimals
      ' using the default to-even rule for exact ties, and CSng narrows it back; for example,
      ' 10.123456 is stored as the Single nearest 10.1235.
      _customs_Value = CSng(Math.Round(value, 4))
    End Set
    Get
      ' Rounding again on read covers a _customs_Value that reached the field without the setter,
      ' such as through field-based deserialization under Serializable.
      Return CSng(Math.Round(_customs_Value, 4))
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 5; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Customs_Currency() As String
    Set(ByVal value As String)
      ' The currency code is stored apart from Customs_Value; nothing here ties a nonzero amount
      ' to a non-empty currency.
      _customs_Currency = value
    End Set
    Get
      Return _customs_Currency
    End Get
  End Property


  ''' <summary>
  ''' Type: nvarchar; length : 200; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Description_Of_Goods() As String
    Set(ByVal value As String)
      _description_Of_Goods = value
    End Set
    Get
      Return _description_Of_Goods
    End Get
  End Property

  ''' <summary>
  ''' Type: datetime; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Ship_Date() As Date?
    Set(ByVal value As Date?)
      ' Ship_Date is nullable, so Nothing means no ship date rather than the default Date value
      ' that Last_Modified and Ts fall back to.
      _ship_Date = value
    End Set
    Get
      Return _ship_Date
    End Get
  End Property

  ''' <summary>
  ''' Type: int; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property No_of_Pieces() As Integer
    Set(ByVal value As Integer)
      ' No_of_Pieces is an Integer with no range check; 0 or a negative count is stored as given,
      ' and it is separate from Tracking_Pieces.
      _no_of_Pieces = value
    End Set
    Get
      Return _no_of_Pieces
    End Get
  End Property

  ''' <summary>
  ''' Type: float; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Chargeable_Weight() As Single
    Set(ByVal value As Single)
      ' Chargeable_Weight is stored, not computed; nothing here derives it from Shpt_Weight or
      ' Shpt_Volume.
      _chargeable_Weight = value
    End Set
    Get
      Return _chargeable_Weight
    End Get
  End Property

  ''' <summary>
  ''' Type: float; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpt_Weight() As Single
    Set(ByVal value As Single)
      _shpt_Weight = value
    End Set
    Get
      Return _shpt_Weight
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 5; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Weight_Unit() As String
    Set(ByVal value As String)
      ' Weight_Unit and Volume_Unit only label the numbers; changing a unit does not convert
      ' Shpt_Weight, Chargeable_Weight or Shpt_Volume.
      _weight_Unit = value
    End Set
    Get
      Return _weight_Unit
    End Get
  End Property

  ''' <summary>
  ''' Type: float; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpt_Volume() As Single
    Set(ByVal value As Single)
      _shpt_Volume = value
    End Set
    Get
      Return _shpt_Volume
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 5; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Volume_Unit() As String
    Set(ByVal value As String)
      _volume_Unit = value
    End Set
    Get
      Return _volume_Unit
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Product_Group() As String
    Set(ByVal value As String)
      ' Product_Group and Product hold plain strings; ProductGroupName and ProductName are
      ' separate fields and are not refreshed when these change.
      _product_Group = value
    End Set
    Get
      Return _product_Group
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Product() As String
    Set(ByVal value As String)
      _product = value
    End Set
    Get
      Return _product
    End Get
  End Property


  ''' <summary>
  ''' Type: nvarchar; length : 1; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Payment_method() As String
    Set(ByVal value As String)
      ' Payment_method is a String even though its summary gives length 1; a longer value is kept
      ' whole.
      _payment_method = value
    End Set
    Get
      Return _payment_method
    End Get
  End Property

  ''' <summary>
  ''' Type: int; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_ID() As Integer
    Set(ByVal value As Integer)
      ' Shpr_ID and Shpr_ContactID default to 0 when never set, so an unset shipper reads 0.
      _shpr_ID = value
    End Set
    Get
      Return _shpr_ID
    End Get
  End Property

  ''' <summary>
  ''' Type: int; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_ContactID() As Integer
    Set(ByVal value As Integer)
      _shpr_ContactID = value
    End Set
    Get
      Return _shpr_ContactID
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Ref_No() As String
    Set(ByVal value As String)
      _shpr_Ref_No = value
    End Set
    Get
      Return _shpr_Ref_No
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Ref_No2() As String
    Set(ByVal value As String)
      _shpr_Ref_No2 = value
    End Set
    Get
      Return _shpr_Ref_No2
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Name() As String
    Set(ByVal value As String)
      _shpr_Name = value
    End Set
    Get
      Return _shpr_Name
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Company() As String
    Set(ByVal value As String)
      _shpr_Company = value
    End Set
    Get
      Return _shpr_Company
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Dept() As String
    Set(ByVal value As String)
      _shpr_Dept = value
    End Set
    Get
      Return _shpr_Dept
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Addr1() As String
    Set(ByVal value As String)
      _shpr_Addr1 = value
    End Set
    Get
      Return _shpr_Addr1
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Addr2() As String
    Set(ByVal value As String)
      _shpr_Addr2 = value
    End Set
    Get
      Return _shpr_Addr2
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 100; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Addr3() As String
    Set(ByVal value As String)
      _shpr_Addr3 = value
    End Set
    Get
      Return _shpr_Addr3
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_City() As String
    Set(ByVal value As String)
      _shpr_City = value
    End Set
    Get
      Return _shpr_City
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 60; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_State() As String
    Set(ByVal value As String)
      _shpr_State = value
    End Set
    Get
      Return _shpr_State
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Country() As String
    Set(ByVal value As String)
      _shpr_Country = value
    End Set
    Get
      Return _shpr_Country
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 10; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Zip() As String
    Set(ByVal value As String)
      _shpr_Zip = value
    End Set
    Get
      Return _shpr_Zip
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Phone1() As String
    Set(ByVal value As String)
      _shpr_Phone1 = value
    End Set
    Get
      Return _shpr_Phone1
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Phone2() As String
    Set(ByVal value As String)
      _shpr_Phone2 = value
    End Set
    Get
      Return _shpr_Phone2
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 30; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Fax() As String
    Set(ByVal value As String)
      _shpr_Fax = value
    End Set
    Get
      Return _shpr_Fax
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Shpr_Email() As String
    Set(ByVal value As String)
      _shpr_Email = value
    End Set
    Get
      Return _shpr_Email
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 200; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Comments() As String
    Set(ByVal value As String)
      _comments = value
    End Set
    Get
      Return _comments
    End Get
  End Property

  ''' <summary>
  ''' Type: float; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Discount() As Single?
    Set(ByVal value As Single?)
      ' Discount stays Nothing until set; reading .Value on a Single? holding Nothing throws
      ' InvalidOperationException, so use HasValue or GetValueOrDefault.
      _discount = value
    End Set
    Get
      Return _discount
    End Get
  End Property

  ''' <summary>
  ''' Type: float; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Tax() As Single?
    Set(ByVal value As Single?)
      _tax = value
    End Set
    Get
      Return _tax
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Sentby_Login() As String
    Set(ByVal value As String)
      _sentby_Login = value
    End Set
    Get
      Return _sentby_Login
    End Get
  End Property

  ''' <summary>
  ''' Type: int; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Manifest_ID() As Integer
    Set(ByVal value As Integer)
      ' Manifest_ID and Pickup_ID are plain Integers, so a waybill with neither assigned reads 0;
      ' ManifestName is a separate field and is not refreshed when Manifest_ID changes.
      _manifest_ID = value
    End Set
    Get
      Return _manifest_ID
    End Get
  End Property
  ''' <summary>
  ''' Type: int; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Pickup_ID() As Integer
    Set(ByVal value As Integer)
      _pickup_ID = value
    End Set
    Get
      Return _pickup_ID
    End Get
  End Property

  ''' <summary>
  ''' Type: money; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property COD_Value() As Single
    Set(ByVal value As Single)
      ' This uses the same four-place rounding as Customs_Value, applied on both set and get; for
      ' example, 5.00004 is stored as the Single nearest 5.
      _cOD_Value = CSng(Math.Round(value, 4))
    End Set
    Get
      Return CSng(Math.Round(_cOD_Value, 4))
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 5; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property COD_Currency() As String
    Set(ByVal value As String)
      _cOD_Currency = value
    End Set
    Get
      Return _cOD_Currency
    End Get
  End Property

  ''' <summary>
  ''' Type: tinyint; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Shpt_Status() As Byte
    Set(ByVal value As Byte)
      ' Shpt_Status is a Byte, so it holds only 0 through 255; converting a larger Integer to Byte
      ' raises an OverflowException under Visual Basic's default integer checks.
      _shpt_Status = value
    End Set
    Get
      Return _shpt_Status
    End Get
  End Property

  ''' <summary>
  ''' Type: bit; nullable: False
  ''' </summary>
  <DataMember()>
  Public Property Printed() As Boolean
    Set(ByVal value As Boolean)
      _printed = value
    End Set
    Get
      Return _printed
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 500; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Validation_Error() As String
    Set(ByVal value As String)
      ' Validation_Error is stored text only; setting it does not change Shpt_Status or any other
      ' field.
      _validation_Error = value
    End Set
    Get
      Return _validation_Error
    End Get
  End Property

  ''' <summary>
  ''' Type: nvarchar; length : 50; nullable: True
  ''' </summary>
  <DataMember()>
  Public Property Services() As String
    Set(ByVal value As String)
      ' Services is one String; no splitting into separate entries happens here.
      _services = value
    End Set
    Get
      Return _services
    End Get
  End Property


  ''' <summary>
  ''' The three charge amounts and Total_Price are stored independently; Total_Price is not computed
  ''' from Charges_Wgt, Charges_APX and Charges_Other here.
  ''' </summary>
  <DataMember()>
  Public Property Charges_Wgt() As Single
    Set(ByVal value As Single)
      _charges_Wgt = value
    End Set
    Get
      Return _charges_Wgt
    End Get
  End Property

  <DataMember()>
  Public Property Charges_APX() As Single
    Set(ByVal value As Single)
      _charges_APX = value
    End Set
    Get
      Return _charges_APX
    End Get
  End Property

  <DataMember()>
  Public Property Charges_Other() As Single
    Set(ByVal value As Single)
      _charges_Other = value
    End Set
    Get
      Return _charges_Other
    End Get
  End Property

  ''' <summary>
  ''' Total_Price is Decimal while the charges are Single, so Visual Basic evaluates a mix of them
  ''' as Single, and a sum assigned back needs CDec and carries Single precision.
  ''' </summary>
  <DataMember()>
  Public Property Total_Price() As Decimal
    Set(ByVal value As Decimal)
      _total_Price = value
    End Set
    Get
      Return _total_Price
    End Get
  End Property

  ''' <summary>
  ''' PriceCurrency is a separate field from Customs_Currency and COD_Currency; none of them is
  ''' converted into another.
  ''' </summary>
  <DataMember()>
  Public Property PriceCurrency() As String
    Set(ByVal value As String)
      _pricecurrency = value
    End Set
    Get
      Return _pricecurrency
    End Get
  End Property

  ''' <summary>
  ''' The four notify flags are independent Booleans; each is False on a new record until it is set.
  ''' </summary>
  <DataMember()>
  Public Property Notify_Shipper_Shipping() As Boolean
    Set(ByVal value As Boolean)
      _notify_Shipper_Shipping = value
    End Set
    Get
      Return _notify_Shipper_Shipping
    End Get
  End Property

  <DataMember()>
  Public Property Notify_Receiver_Shipping() As Boolean
    Set(ByVal value As Boolean)
      _notify_Receiver_Shipping = value
    End Set
    Get
      Return _notify_Receiver_Shipping
    End Get
  End Property

  <DataMember()>
  Public Property Notify_Shipper_Delivery() As Boolean
    Set(ByVal value As Boolean)
      _notify_Shipper_Delivery = value
    End Set
    Get
      Return _notify_Shipper_Delivery
    End Get
  End Property

  <DataMember()>
  Public Property Notify_Receiver_Delivery() As Boolean
    Set(ByVal value As Boolean)
      _notify_Receiver_Delivery = value
    End Set
    Get
      Return _notify_Receiver_Delivery
    End Get
  End Property

  ''' <summary>
  ''' The tracking properties hold only the most recent values; setting a new status overwrites the
  ''' previous one, and this class keeps no history.
  ''' </summary>
  <DataMember()>
  Public Property Tracking_LastStatus() As String
    Set(ByVal value As String)
      _tracking_LastStatus = value
    End Set
    Get
      Return _tracking_LastStatus
    End Get
  End Property

  <DataMember()>
  Public Property Tracking_LastComment() As String
    Set(ByVal value As String)
      _tracking_LastComment = value
    End Set
    Get
      Return _tracking_LastComment
    End Get
  End Property

  <DataMember()>
  Public Property Tracking_LastLocation() As String
    Set(ByVal value As String)
      _tracking_LastLocation = value
    End Set
    Get
      Return _tracking_LastLocation
    End Get
  End Property

  <DataMember()>
  Public Property Tracking_LastActionDate() As Date?
    Set(ByVal value As Date?)
      _tracking_LastActionDate = value
    End Set
    Get
      Return _tracking_LastActionDate
    End Get
  End Property

  ''' <summary>
  ''' Tracking_Pieces is an Int16?, so it holds up to 32767, or Nothing when no count is stored; it
  ''' is separate from No_of_Pieces.
  ''' </summary>
  <DataMember()>
  Public Property Tracking_Pieces() As Int16?
    Set(ByVal value As Int16?)
      _tracking_Pieces = value
    End Set
    Get
      Return _tracking_Pieces
    End Get
  End Property

  <DataMember()>
  Public Property Tracking_DeliveredTo() As String
    Set(ByVal value As String)
      _tracking_DeliveredTo = value
    End Set
    Get
      Return _tracking_DeliveredTo
    End Get
  End Property

  ''' <summary>
  ''' This is the only property in the class with a ColumnInfo name; Import_Batch_Name differs from
  ''' the property name ImportBatchName.
  ''' </summary>
  <DataMember(), ColumnInfo("Import_Batch_Name")>
  Public Property ImportBatchName() As String
    Set(ByVal value As String)
      _importBatchName = value
    End Set
    Get
      Return _importBatchName
    End Get
  End Property

  ''' <summary>
  ''' Last_Modified and Ts are plain Date values changed only by assignment; neither is updated when
  ''' another property is set.
  ''' </summary>
  <DataMember()>
  Public Property Last_Modified() As Date
    Set(ByVal value As Date)
      _last_Modified = value
    End Set
    Get
      Return _last_Modified
    End Get
  End Property

  <DataMember()>
  Public Property Ts() As Date
    Set(ByVal value As Date)
      _ts = value
    End Set
    Get
      Return _ts
    End Get
  End Property

  ''' <summary>
  ''' ID has no explicit field and defaults to 0 until assigned; the TableInfo attribute on the
  ''' class passes "ID" as its second argument.
  ''' </summary>
  <DataMember()>
  Public Property ID() As Integer

  ''' <summary>
  ''' ShipperEORI and ConsigneeEORI wrap _Shpr_EORI and _Rcpt_EORI, so contract serialization labels
  ''' these values by the property names and field-based serialization by the field names.
  ''' </summary>
  <DataMember()>
  Public Property ShipperEORI() As String
    Set(ByVal value As String)
      _Shpr_EORI = value
    End Set
    Get
      Return _Shpr_EORI
    End Get
  End Property

  <DataMember()>
  Public Property ConsigneeEORI() As String
    Set(ByVal value As String)
      _Rcpt_EORI = value
    End Set
    Get
      Return _Rcpt_EORI
    End Get
  End Property

  ''' <summary>
  ''' ShortCode is stored text only; nothing here derives it from Waybill_No.
  ''' </summary>
  <DataMember()>
  Public Property ShortCode() As String
    Set(ByVal value As String)
      _ShortCode = value
    End Set
    Get
      Return _ShortCode
    End Get
  End Property

#End Region


End Class

End Namespace
