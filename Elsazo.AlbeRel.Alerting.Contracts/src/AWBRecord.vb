Imports System.Data.Linq.Mapping
Imports System.Runtime.Serialization

''' <summary>
''' No column is marked IsPrimaryKey, so a DataContext can query this type but throws when asked
''' to insert, update or delete it through its Table.
''' </summary>
<Table(Name:="dbo.AE_Shipments")>
<DataContract()> _
Public Class AWBRecord

    ''' <summary>
    ''' Each field is the Storage target of its Column attribute, so LINQ to SQL fills the field
    ''' directly when loading a row and bypasses the setter. Logic added to a setter never runs
    ''' for values read from the database. Renaming a field breaks its Storage string, and that
    ''' mismatch surfaces only when the mapping is built at run time.
    ''' </summary>
    Private _GUID As Guid
    ''' <summary>
    ''' Nullable, so a record that never sets ConsolGUID holds Nothing here and is written as NULL.
    ''' The _GUID field above is a plain Guid and always carries some value. _BagGUID and
    ''' _CollectionGuid follow the same nullable pattern as this field.
    ''' </summary>
    Private _ConsolGUID As Guid?
    ''' <summary>
    ''' Value-typed fields cannot hold NULL. An Entity that is never assigned is sent and saved
    ''' as 0, and 0 cannot be told apart from "not set". This applies to every Integer, Short,
    ''' Byte, Single, Double and Boolean field below.
    ''' </summary>
    Private _Entity As Integer
    ''' <summary>
    ''' Every String field starts as Nothing after construction. Of all the String fields, only
    ''' _Org_Station, _Waybill_No and _Prod_Group back columns declared NOT NULL with CanBeNull
    ''' false. Every other String field may stay Nothing and is then written as NULL.
    ''' </summary>
    Private _Org_Station As String
    Private _Dest_Station As String
    ''' <summary>
    ''' Its setter compares ordinally, so two waybill numbers that differ only in letter case or in
    ''' a trailing space are kept as different values. Nothing in this class trims or normalises the
    ''' text.
    ''' </summary>
    Private _Waybill_No As String
    Private _Acct_No As String
    Private _Acct_Name As String
    ''' <summary>
    ''' _Pay_Method and _Type back VarChar(1) columns, and _Pay_Type backs a VarChar(4) column. The
    ''' fields themselves are plain strings of any length, and no code in this class compares a
    ''' value against its column limit.
    ''' </summary>
    Private _Pay_Method As String
    Private _Pay_Type As String
    Private _SRN_No As String
    Private _Prod_Group As String
    Private _Prod_Type As String
    ''' <summary>
    ''' Non-nullable Date. An unassigned value is Date.MinValue, which is below the range SQL
    ''' DateTime accepts, so writing a record whose Pickup_Date was never set fails.
    ''' </summary>
    Private _Pickup_Date As Date
    Private _Pickup_Loc As String
    ''' <summary>
    ''' Integer? keeps "not given" (Nothing) apart from a count of 0. A plain Integer field such as
    ''' _ShipperID cannot make that distinction.
    ''' </summary>
    Private _Pieces As Integer?
    ''' <summary>
    ''' _Wgt_Actual, _Wgt_Charge, _Customs_Value and _Collect_Amt are Single?, so each can be
    ''' absent. The amount fields declared after them, _COD_Value, _Insurance_Value and _Cash_Value,
    ''' are plain Single and always hold a number.
    ''' </summary>
    Private _Wgt_Actual As Single?
    Private _Wgt_Charge As Single?
    Private _Wgt_Unit As String
    Private _Commodity_Desc As String
    Private _Commodity_Org As String
    Private _Customs_Value As Single?
    Private _Customs_Cur As String
    Private _Collect_Amt As Single?
    ''' <summary>
    ''' The COD, insurance and cash amounts are Single mapped to Real NOT NULL. Each currency
    ''' code is a separate nullable VarChar(3) that may be NULL even when its amount is set.
    ''' </summary>
    Private _COD_Value As Single
    ''' <summary>
    ''' Currency codes are kept exactly as assigned. Nothing in this class changes their case, so
    ''' the ordinal setter comparison treats "usd" and "USD" as different values and stores each as
    ''' typed.
    ''' </summary>
    Private _COD_Cur As String
    Private _Insurance_Value As Single
    Private _Insurance_Cur As String
    Private _Cash_Value As Single
    Private _Cash_Cur As String
    Private _Collect_Cur As String
    ''' <summary>
    ''' The Shpr_* fields are independent strings. Any one of them may be Nothing while the others
    ''' are set, and no combination is required or checked here.
    ''' </summary>
    Private _Shpr_Acct_No As String
    Private _Shpr_Name As String
    Private _Shpr_Name2 As String
    Private _Shpr_SentBy As String
    Private _Shpr_Ref As String
    Private _Shpr_Ref2 As String
    Private _Shpr_Address1 As String
    Private _Shpr_Telephone As String
    Private _Shpr_City As String
    Private _Shpr_State As String
    Private _Shpr_Country As String
    Private _Shpr_PostalCode As String
    ''' <summary>
    ''' _ShipperID, _ShipperTeamID and _PrepaidRangeID are stored exactly as assigned. Nothing here
    ''' checks that a matching shipper row exists, or that the team id relates to the shipper id.
    ''' </summary>
    Private _ShipperID As Integer
    Private _ShipperTeamID As Integer
    Private _PrepaidRangeID As Integer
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
    Private _ConsigneeID As Integer
    ''' <summary>
    ''' Each third-party field reaches its column through a bracketed Name plus a Storage string
    ''' that repeats the field's spelling. Renaming the field without editing that Storage string
    ''' leaves the column with no field to load into.
    ''' </summary>
    Private __3rdparty As String
    Private __3rdparty_Acct_No As String
    Private __3rdparty_Name As String
    Private __3rdparty_Name2 As String
    Private __3rdparty_AttnOf As String
    Private __3rdparty_Ref As String
    Private __3rdparty_Ref2 As String
    Private __3rdparty_Address1 As String
    Private __3rdparty_Telephone As String
    Private __3rdparty_City As String
    Private __3rdparty_State As String
    Private __3rdparty_Country As String
    Private __3rdparty_PostalCode As String
    Private _ThirdPartyID As Integer
    Private _Status As Integer?
    Private _Type As String
    Private _Err_Description As String
    Private _SourceID As Integer
    Private _Services As String
    Private _AlbeRelID As Integer?
    ''' <summary>
    ''' _Skeleton is the first of the twelve Boolean? flags. _GUILocked and _Import are the only
    ''' flags declared as plain Boolean, so they are the only two that can never be Nothing.
    ''' </summary>
    Private _Skeleton As Boolean?
    Private _BagGUID As Guid?
    Private _Shpr_FocusAcct As String
    Private _Cons_FocusAcct As String
    Private __3rdparty_FocusAcct As String
    Private _Reference1 As String
    Private _Reference2 As String
    Private _Reference3 As String
    Private _Dest_Port As String
    Private _Accounting_Info As String
    Private _Handling_Info As String
    Private _Dimensions As Single?
    Private _Package_Type As String
    Private _Hazardous As Boolean?
    Private _Perishable As Boolean?
    Private _Storage_Place As String
    Private _Issuing_Place As String
    Private _Signatory As String
    Private _Exchange_Rate As Single?
    Private _Carriage_Value As Single?
    Private _Goods_Value As Single?
    Private _WtVal_PPD As Boolean?
    Private _Others_PPD As Boolean?
    Private _IndividualContainer_No As String
    Private _Seal_No As String
    Private _PO_No As String
    Private _OtherChargesText As String
    Private _Shpr_Fax As String
    Private _Shpr_Email As String
    Private _Cons_Fax As String
    Private _Cons_Email As String
    Private _Shpr_Account As String
    Private _Cons_Account As String
    Private __3rdParty_Fax As String
    Private __3rdParty_Email As String
    ''' <summary>
    ''' _PickupID (Integer?) and _PickupNo (String) back two separate columns. Assigning one leaves
    ''' the other untouched, so a record can carry an id without a number, or a number without an
    ''' id.
    ''' </summary>
    Private _PickupID As Integer?
    Private _Currency_Code As String
    Private _Special_Instructions As String
    Private _LegalizationRequired As Boolean?
    Private _InsuranceRequired As Boolean?
    Private _PackingRequired As Boolean?
    Private _LetterofCreditRequired As Boolean?
    Private _PickupNo As String
    Private _AsAgreed As Boolean?
    Private _PickupRequestEntity As String
    Private _Shipping_Term As String
    ''' <summary>
    ''' Plain Integer, so _BeyondOrigin and _BeyondDestination hold 0 unless assigned, and that 0 is
    ''' what reaches their NOT NULL columns.
    ''' </summary>
    Private _BeyondOrigin As Integer
    Private _BeyondDestination As Integer
    ''' <summary>
    ''' One of the two plain Boolean fields. A new record holds False here, and so does a
    ''' deserialized record whose message leaves this element out.
    ''' </summary>
    Private _GUILocked As Boolean
    Private _Created_By As String
    ''' <summary>
    ''' Date?, so an unassigned value is Nothing and is written as NULL. An unassigned _Pickup_Date,
    ''' by contrast, holds Date.MinValue.
    ''' </summary>
    Private _Created_Date As Date?
    Private _Mod_By As String
    Private _Mod_Date As Date?
    Private _ConsigneeTeamID As Integer
    Private _ThirdPartyTeamID As Integer
    Private _SRRStatus As Integer
    Private _OriginLocationCode As String
    Private _DestinationLocationCode As String
    Private _Remarks As String
    Private _HAWBDimensions As String
    Private _AdditionalAmtDescription As String
    Private _PickupBy As String
    Private _Vessel As String
    Private _PreCarriageBy As String
    Private _PlaceOfReceipt As String
    Private _PlaceOfDelivery As String
    Private _MarksAndNumbers As String
    Private _Logistics As Boolean?
    Private _ForeignHAWBNumber As String
    ''' <summary>
    ''' Separate from _SRN_No, with a different column and a wider limit (200 against 50).
    ''' Nothing in this class copies one into the other.
    ''' </summary>
    Private _SRNNo As String
    ''' <summary>
    ''' Short backs a SmallInt column and is 0 until assigned. There is no nullable form, so
    ''' "unchecked" and 0 share one value.
    ''' </summary>
    Private _AddressVerification As Short
    Private _ReturnedHAWBNo As String
    Private _ThirdPartyEntity As String
    ''' <summary>
    ''' A Double mapped to Float, alongside the Single-typed Wgt_Charge. They are two separate
    ''' columns, and nothing in this class keeps them in step.
    ''' </summary>
    Private _WgtCharge As Double
    ''' <summary>
    ''' Separate from _Collect_Amt (Single?, Real). Each has its own column, and neither is
    ''' derived from the other here.
    ''' </summary>
    Private _CollectAmount As Double
    ''' <summary>
    ''' Text only. The class keeps the rates as one string of up to 1024 characters and parses
    ''' nothing from it.
    ''' </summary>
    Private _FreightRates As String
    Private _Comments As String
    Private _CollectionGuid As Guid?
    Private _Cube As Single
    Private _CubeUnit As String
    ''' <summary>
    ''' Nullable like _IssueDate, but it backs a SmallDateTime column. It therefore keeps less time
    ''' precision than the DateTime columns behind _Created_Date, _Mod_Date and _IssueDate.
    ''' </summary>
    Private _DueDate As Date?
    ''' <summary>
    ''' Byte backs a TinyInt NOT NULL column and is 0 until assigned.
    ''' </summary>
    Private _TransportType As Byte
    Private _Origin_Port As String
    Private _PortOfLoading As String
    Private _PortOfDischarge As String
    Private _NumberOfOriginals As String
    Private _IssueDate As Date?
    Private _CustomsReference As String
    Private _Notes As String
    Private _ShipperMobile As String
    Private _ConsigneeMobile As String
    Private _ThirdPartyMobile As String
    Private _AOG As Boolean?
    ''' <summary>
    ''' Short, like _AddressVerification, and 0 until assigned.
    ''' </summary>
    Private _Scheme As Short
    ''' <summary>
    ''' Plain Boolean. It is the only flag besides _GUILocked that cannot be Nothing.
    ''' </summary>
    Private _Import As Boolean
    Private _CustomsDeclarationID As Integer
    Private _Shpr_Telephone2 As String
    Private _Shpr_Mobile As String
    Private _Cons_Telephone2 As String
    Private _Cons_Mobile As String
    Private __3rdparty_Telephone2 As String
    Private __3rdparty_Mobile As String
    Private _CustomsStatus As String
    Private _IssuingAgentSignature As String
    Private _IncoTermPlaceOfDelivery As String
    Private _SecurityStatus As String
    Private _SecurityStatusComment As String
    Private _HazardousMaterialsCodes As String
    ''' <summary>
    ''' _Shpr_Details and _Cons_Details are NVarChar(512) text held apart from the individual Shpr_*
    ''' and Cons_* fields. Nothing in this class builds one from the others.
    ''' </summary>
    Private _Shpr_Details As String
    Private _Cons_Details As String
    Private _GoodsValueCurrency As String
    ''' <summary>
    ''' Last field declared. Its property carries the highest DataMember Order, 190, so a member
    ''' appended after it can take 191 without moving any existing position.
    ''' </summary>
    Private _EntryType As String
    ''' <summary>
    ''' LINQ to SQL calls this parameterless constructor before filling fields from a row.
    ''' DataContractSerializer creates instances without running any constructor, so a default
    ''' assigned here would be missing on records received over WCF.
    ''' </summary>
    Public Sub New()

        ' Only Object's constructor runs here, and no field is assigned. Every field therefore
        ' starts at its type default: Nothing for String and nullable fields, 0 or False for
        ' numeric and Boolean fields, and the default value for Guid and Date.
        MyBase.New()

    End Sub

    ''' <summary>
    ''' DataContractSerializer writes members in ascending Order, numbered 1 to 190 in
    ''' declaration order here. Changing a number, or inserting a member between existing ones,
    ''' changes the element sequence that peers compiled against the existing contract expect.
    ''' </summary>
    <Column(Storage:="_GUID", DbType:="UniqueIdentifier NOT NULL")> _
    <DataMember(Order:=1)> _
    Public Property GUID() As Guid
        Get
            ' The getter returns the field unchanged. DataContractSerializer calls it when writing
            ' a message, so a GUID that was never assigned is still sent, as the default Guid.
            Return Me._GUID
        End Get
        Set(ByVal value As Guid)
            ' Guid <> compares all 16 bytes, so assigning the current value is a no-op.
            If (Me._GUID <> value) Then
                ' Reached only when the values differ. The setter raises no notification and sets
                ' no dirty flag, so the field ends up equal to value whichever branch runs.
                Me._GUID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' With no Name given, the column name is taken from the property name, so renaming
    ''' ConsolGUID remaps it to a different column.
    ''' </summary>
    <Column(Storage:="_ConsolGUID", DbType:="UniqueIdentifier")> _
     <DataMember(Order:=2)> _
    Public Property ConsolGUID() As Guid?
        Get
            ' Returns Nothing when no GUID is held. Reading .Value on an empty Guid? throws
            ' InvalidOperationException, so callers test HasValue first.
            Return Me._ConsolGUID
        End Get
        Set(ByVal value As Guid?)
            ' Nullable Equals is True when both sides are empty or both hold the same Guid.
            ' Assigning Nothing to an empty value is a no-op. Assigning Nothing to a set value
            ' clears it, and it is then written as NULL.
            If (Me._ConsolGUID.Equals(value) = False) Then
                Me._ConsolGUID = value
            End If
        End Set
    End Property

    <Column(Storage:="_Entity", DbType:="Int NOT NULL")> _
     <DataMember(Order:=3)> _
    Public Property Entity() As Integer
        Get
            ' The DataMember attribute is on this property, not on the field, so
            ' DataContractSerializer goes through this getter and the setter below. LINQ to SQL
            ' instead reads and writes _Entity directly through its Storage string.
            Return Me._Entity
        End Get
        Set(ByVal value As Integer)
            ' Integer comparison is exact, so any different value is stored, negatives
            ' included. No range check applies.
            If ((Me._Entity = value) _
                        = False) Then
                Me._Entity = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NOT NULL with CanBeNull false. The constructor leaves the field Nothing, so it must be
    ''' assigned before the record is written.
    ''' </summary>
    <Column(Storage:="_Org_Station", DbType:="VarChar(3) NOT NULL", CanBeNull:=false)> _
     <DataMember(Order:=4)> _
    Public Property Org_Station() As String
        Get
            ' DataMember IsRequired stays at its default of False. A message that omits
            ' Org_Station therefore deserializes without error and leaves the field Nothing, and
            ' the NOT NULL rule only takes effect when the record is written.
            Return Me._Org_Station
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals accepts Nothing on either side and compares ordinally, so
            ' "abc" and "ABC" count as different. Nothing and "" also differ: assigning ""
            ' stores an empty string, and only Nothing is written as NULL.
            If (String.Equals(Me._Org_Station, value) = false) Then
                ' Worked case: the field holds "AB" and the value is "AB ". String.Equals sees
                ' different lengths and returns False, so the version with the trailing space is
                ' stored.
                Me._Org_Station = value
            End If
        End Set
    End Property

    <Column(Storage:="_Dest_Station", DbType:="VarChar(3)")> _
     <DataMember(Order:=5)> _
    Public Property Dest_Station() As String
        Get
            ' Unlike Org_Station, this VarChar(3) column allows NULL, so Nothing is a valid stored
            ' value here.
            Return Me._Dest_Station
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Dest_Station, value) = false) Then
                Me._Dest_Station = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Required like Org_Station, so it must be assigned before a write. Holds up to 50
    ''' characters, while ReturnedHAWBNo holds only 12.
    ''' </summary>
    <Column(Storage:="_Waybill_No", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
     <DataMember(Order:=6)> _
    Public Property Waybill_No() As String
        Get
            ' EmitDefaultValue stays True, so a Nothing Waybill_No is still written to the
            ' message, as a nil element rather than being omitted.
            Return Me._Waybill_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Waybill_No, value) = false) Then
                Me._Waybill_No = value
            End If
        End Set
    End Property

    <Column(Storage:="_Acct_No", DbType:="VarChar(15)")> _
     <DataMember(Order:=7)> _
    Public Property Acct_No() As String
        Get
            ' Holds up to 15 characters, fewer than the 50 allowed for Shpr_Acct_No, Cons_Acct_No
            ' and _3rdparty_Acct_No. A value copied from one of those may be too long for this
            ' column.
            Return Me._Acct_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Acct_No, value) = false) Then
                Me._Acct_No = value
            End If
        End Set
    End Property

    <Column(Storage:="_Acct_Name", DbType:="VarChar(255)")> _
     <DataMember(Order:=8)> _
    Public Property Acct_Name() As String
        Get
            ' VarChar(255), while party names such as Shpr_Name are NVarChar. Text copied from a
            ' party name can lose characters that fall outside this column's code page.
            Return Me._Acct_Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Acct_Name, value) = false) Then
                Me._Acct_Name = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(1), one character only. The setter does not check the length.
    ''' </summary>
    <Column(Storage:="_Pay_Method", DbType:="VarChar(1)")> _
     <DataMember(Order:=9)> _
    Public Property Pay_Method() As String
        Get
            ' Returns whatever was assigned, even a string longer than one character. The length
            ' matters only when the row is written.
            Return Me._Pay_Method
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Pay_Method, value) = false) Then
                Me._Pay_Method = value
            End If
        End Set
    End Property

    <Column(Storage:="_Pay_Type", DbType:="VarChar(4)")> _
     <DataMember(Order:=10)> _
    Public Property Pay_Type() As String
        Get
            Return Me._Pay_Type
        End Get
        Set(ByVal value As String)
            ' Up to four characters in the column. The setter compares ordinally and does not
            ' restrict the text to any set of codes.
            If (String.Equals(Me._Pay_Type, value) = false) Then
                Me._Pay_Type = value
            End If
        End Set
    End Property

    <Column(Storage:="_SRN_No", DbType:="VarChar(50)")> _
     <DataMember(Order:=11)> _
    Public Property SRN_No() As String
        Get
            ' Returns only this VarChar(50) column. A value stored through SRNNo is not visible
            ' here.
            Return Me._SRN_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SRN_No, value) = false) Then
                Me._SRN_No = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Required like Org_Station and limited to 3 characters.
    ''' </summary>
    <Column(Storage:="_Prod_Group", DbType:="VarChar(3) NOT NULL", CanBeNull:=false)> _
     <DataMember(Order:=12)> _
    Public Property Prod_Group() As String
        Get
            ' Prod_Group and Prod_Type are set independently. Nothing here checks that a type
            ' belongs to its group.
            Return Me._Prod_Group
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Prod_Group, value) = false) Then
                Me._Prod_Group = value
            End If
        End Set
    End Property

    <Column(Storage:="_Prod_Type", DbType:="VarChar(3)")> _
     <DataMember(Order:=13)> _
    Public Property Prod_Type() As String
        Get
            ' Nullable VarChar(3), unlike the required Prod_Group, so Nothing is accepted here.
            Return Me._Prod_Type
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Prod_Type, value) = false) Then
                Me._Prod_Type = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SQL DateTime keeps time in steps of .000, .003 and .007 seconds. For example,
    ''' 12:00:00.001 is stored and read back as 12:00:00.000, so a reloaded value can compare
    ''' unequal to the one originally assigned.
    ''' </summary>
    <Column(Storage:="_Pickup_Date", DbType:="DateTime NOT NULL")> _
     <DataMember(Order:=14)> _
    Public Property Pickup_Date() As Date
        Get
            ' Returns Date.MinValue for a record that was never given a pickup date.
            ' DataContractSerializer sends that value like any other, so the receiver cannot tell
            ' it apart from an assigned date.
            Return Me._Pickup_Date
        End Get
        Set(ByVal value As Date)
            ' Date.Compare looks only at the tick count and ignores DateTimeKind. Assigning a
            ' value with the same ticks but a different Kind is skipped, and the old Kind
            ' stays.
            If (Date.Compare(Me._Pickup_Date, value) <> 0) Then
                ' DataContractSerializer writes a DateTime together with its Kind, so a Utc value
                ' set here goes out marked as UTC. A value loaded from the DateTime column comes
                ' back with Kind Unspecified.
                Me._Pickup_Date = value
            End If
        End Set
    End Property

    <Column(Storage:="_Pickup_Loc", DbType:="VarChar(4)")> _
     <DataMember(Order:=15)> _
    Public Property Pickup_Loc() As String
        Get
            ' A pickup location of at most four characters. It is unrelated to PickupID, PickupNo
            ' and PickupBy, and nothing here fills one from another.
            Return Me._Pickup_Loc
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Pickup_Loc, value) = false) Then
                Me._Pickup_Loc = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing maps to NULL. Zero and negative counts are accepted, since the setter checks
    ''' equality only.
    ''' </summary>
    <Column(Storage:="_Pieces", DbType:="Int")> _
     <DataMember(Order:=16)> _
    Public Property Pieces() As Integer?
        Get
            Return Me._Pieces
        End Get
        Set(ByVal value As Integer?)
            ' Worked case: with _Pieces Nothing, assigning 0 makes Equals return False and stores
            ' 0. Assigning Nothing afterwards makes Equals return False again and clears the
            ' value, so switching between 0 and Nothing is always a real change.
            If (Me._Pieces.Equals(value) = false) Then
                Me._Pieces = value
            End If
        End Set
    End Property

    <Column(Storage:="_Wgt_Actual", DbType:="Real")> _
     <DataMember(Order:=17)> _
    Public Property Wgt_Actual() As Single?
        Get
            ' Returns a Single?. In VB, arithmetic with a Nothing operand yields Nothing rather
            ' than 0, so a sum of weights that includes an empty Wgt_Actual is itself Nothing.
            Return Me._Wgt_Actual
        End Get
        Set(ByVal value As Single?)
            ' Nullable Equals goes through Single.Equals, which treats NaN as equal to NaN, so
            ' a repeated NaN assignment is skipped. SQL Server Real columns do not accept NaN
            ' or infinity.
            If (Me._Wgt_Actual.Equals(value) = false) Then
                ' Example: 0.1 assigned here is held as the nearest Single, about 0.100000001. A
                ' Real column stores the same four bytes, so that value comes back unchanged after
                ' a save and reload.
                Me._Wgt_Actual = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real, like Wgt_Actual. Unrelated to the Float column WgtCharge even though the names
    ''' differ only by an underscore.
    ''' </summary>
    <Column(Storage:="_Wgt_Charge", DbType:="Real")> _
     <DataMember(Order:=18)> _
    Public Property Wgt_Charge() As Single?
        Get
            Return Me._Wgt_Charge
        End Get
        Set(ByVal value As Single?)
            If (Me._Wgt_Charge.Equals(value) = false) Then
                Me._Wgt_Charge = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' At most two characters.
    ''' </summary>
    <Column(Storage:="_Wgt_Unit", DbType:="VarChar(2)")> _
     <DataMember(Order:=19)> _
    Public Property Wgt_Unit() As String
        Get
            ' A single unit field serves both Wgt_Actual and Wgt_Charge. Nothing here converts
            ' between units or checks that a weight is present when a unit is set.
            Return Me._Wgt_Unit
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Wgt_Unit, value) = false) Then
                Me._Wgt_Unit = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar keeps any Unicode text. VarChar columns such as Err_Description or the city and
    ''' state fields store text in the column's code page, so characters outside it may be
    ''' replaced on save.
    ''' </summary>
    <Column(Storage:="_Commodity_Desc", DbType:="NVarChar(1000)")> _
     <DataMember(Order:=20)> _
    Public Property Commodity_Desc() As String
        Get
            ' The 1000 limit of NVarChar(1000) counts characters, whereas the limit of a
            ' VarChar(n) column counts bytes in that column's code page.
            Return Me._Commodity_Desc
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Commodity_Desc, value) = false) Then
                Me._Commodity_Desc = value
            End If
        End Set
    End Property

    <Column(Storage:="_Commodity_Org", DbType:="VarChar(20)")> _
     <DataMember(Order:=21)> _
    Public Property Commodity_Org() As String
        Get
            ' VarChar(20). It is a separate column from Commodity_Desc, and the two are not
            ' derived from each other.
            Return Me._Commodity_Org
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Commodity_Org, value) = false) Then
                Me._Commodity_Org = value
            End If
        End Set
    End Property

    <Column(Storage:="_Customs_Value", DbType:="Real")> _
     <DataMember(Order:=22)> _
    Public Property Customs_Value() As Single?
        Get
            ' Returns Nothing when no customs value was given, which is distinct from a value of
            ' 0.
            Return Me._Customs_Value
        End Get
        Set(ByVal value As Single?)
            If (Me._Customs_Value.Equals(value) = false) Then
                Me._Customs_Value = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Separate from Customs_Value. Nothing here requires a code when a value is set, or the
    ''' other way round.
    ''' </summary>
    <Column(Storage:="_Customs_Cur", DbType:="VarChar(3)")> _
     <DataMember(Order:=23)> _
    Public Property Customs_Cur() As String
        Get
            Return Me._Customs_Cur
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Customs_Cur, value) = false) Then
                Me._Customs_Cur = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable Real, so it can be NULL, while CollectAmount cannot. Collect_Cur names a
    ''' currency for it, but nothing here links the two.
    ''' </summary>
    <Column(Storage:="_Collect_Amt", DbType:="Real")> _
     <DataMember(Order:=24)> _
    Public Property Collect_Amt() As Single?
        Get
            ' The nullable counterpart to the Double CollectAmount. Reading one never reflects a
            ' value assigned through the other.
            Return Me._Collect_Amt
        End Get
        Set(ByVal value As Single?)
            If (Me._Collect_Amt.Equals(value) = false) Then
                Me._Collect_Amt = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real NOT NULL held as Single, so an unassigned amount is stored as 0 and cannot be shown
    ''' as absent. Single keeps about seven significant digits; for example, 1234567.89 is held
    ''' and read back as 1234567.875.
    ''' </summary>
    <Column(Storage:="_COD_Value", DbType:="Real NOT NULL")> _
     <DataMember(Order:=25)> _
    Public Property COD_Value() As Single
        Get
            ' Example: the Integer 16777217 converts to the Single 16777216 before the setter
            ' runs, because Single keeps a 24-bit significand. This getter then returns 16777216.
            Return Me._COD_Value
        End Get
        Set(ByVal value As Single)
            ' Plain = on Single is False for NaN against NaN, so assigning NaN always rewrites
            ' the field. Values that differ only in their last bit count as a change.
            If ((Me._COD_Value = value) _
                        = false) Then
                ' -0 and 0 compare equal under =, so assigning one while the field holds the other
                ' is skipped, and the original sign is kept.
                Me._COD_Value = value
            End If
        End Set
    End Property

    <Column(Storage:="_COD_Cur", DbType:="VarChar(3)")> _
     <DataMember(Order:=26)> _
    Public Property COD_Cur() As String
        Get
            Return Me._COD_Cur
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._COD_Cur, value) = false) Then
                Me._COD_Cur = value
            End If
        End Set
    End Property

    <Column(Storage:="_Insurance_Value", DbType:="Real NOT NULL")> _
     <DataMember(Order:=27)> _
    Public Property Insurance_Value() As Single
        Get
            ' Like COD_Value, it reads 0 for a record that never set it, because the column cannot
            ' hold NULL.
            Return Me._Insurance_Value
        End Get
        Set(ByVal value As Single)
            If ((Me._Insurance_Value = value) _
                        = false) Then
                Me._Insurance_Value = value
            End If
        End Set
    End Property

    <Column(Storage:="_Insurance_Cur", DbType:="VarChar(3)")> _
     <DataMember(Order:=28)> _
    Public Property Insurance_Cur() As String
        Get
            Return Me._Insurance_Cur
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Insurance_Cur, value) = false) Then
                Me._Insurance_Cur = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cash_Value", DbType:="Real NOT NULL")> _
     <DataMember(Order:=29)> _
    Public Property Cash_Value() As Single
        Get
            Return Me._Cash_Value
        End Get
        Set(ByVal value As Single)
            If ((Me._Cash_Value = value) _
                        = false) Then
                Me._Cash_Value = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cash_Cur", DbType:="VarChar(3)")> _
     <DataMember(Order:=30)> _
    Public Property Cash_Cur() As String
        Get
            Return Me._Cash_Cur
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cash_Cur, value) = false) Then
                Me._Cash_Cur = value
            End If
        End Set
    End Property

    <Column(Storage:="_Collect_Cur", DbType:="VarChar(3)")> _
     <DataMember(Order:=31)> _
    Public Property Collect_Cur() As String
        Get
            Return Me._Collect_Cur
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Collect_Cur, value) = false) Then
                Me._Collect_Cur = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpr_Acct_No, Shpr_Account and Shpr_FocusAcct are three separate columns. Nothing in
    ''' this class derives one from another.
    ''' </summary>
    <Column(Storage:="_Shpr_Acct_No", DbType:="VarChar(50)")> _
     <DataMember(Order:=32)> _
    Public Property Shpr_Acct_No() As String
        Get
            ' VarChar(50). It is independent of the shipper's numeric ShipperID.
            Return Me._Shpr_Acct_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Acct_No, value) = false) Then
                Me._Shpr_Acct_No = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(255), while Shpr_City and Shpr_State beside it are VarChar. A name survives any
    ''' script, but the city may not.
    ''' </summary>
    <Column(Storage:="_Shpr_Name", DbType:="NVarChar(255)")> _
     <DataMember(Order:=33)> _
    Public Property Shpr_Name() As String
        Get
            ' 255 characters. Shpr_Name2 beside it allows only 50.
            Return Me._Shpr_Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Name, value) = false) Then
                Me._Shpr_Name = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Name2", DbType:="NVarChar(50)")> _
     <DataMember(Order:=34)> _
    Public Property Shpr_Name2() As String
        Get
            ' NVarChar(50), shorter than Shpr_Name's 255, while _3rdparty_Name2 allows 255. Moving
            ' a second name line between parties may not fit.
            Return Me._Shpr_Name2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Name2, value) = false) Then
                Me._Shpr_Name2 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_SentBy", DbType:="NVarChar(255)")> _
     <DataMember(Order:=35)> _
    Public Property Shpr_SentBy() As String
        Get
            Return Me._Shpr_SentBy
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_SentBy, value) = false) Then
                Me._Shpr_SentBy = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Ref", DbType:="NVarChar(1024)")> _
     <DataMember(Order:=36)> _
    Public Property Shpr_Ref() As String
        Get
            ' NVarChar(1024), like Cons_Ref. _3rdparty_Ref allows only 255, so a reference copied
            ' from shipper to third party may be too long.
            Return Me._Shpr_Ref
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Ref, value) = false) Then
                Me._Shpr_Ref = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Ref2", DbType:="NVarChar(255)")> _
     <DataMember(Order:=37)> _
    Public Property Shpr_Ref2() As String
        Get
            Return Me._Shpr_Ref2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Ref2, value) = false) Then
                Me._Shpr_Ref2 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Address1", DbType:="NVarChar(255)")> _
     <DataMember(Order:=38)> _
    Public Property Shpr_Address1() As String
        Get
            Return Me._Shpr_Address1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Address1, value) = false) Then
                Me._Shpr_Address1 = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds at most 25 characters, while Shpr_Fax holds 50 and ShipperMobile 35.
    ''' </summary>
    <Column(Storage:="_Shpr_Telephone", DbType:="VarChar(25)")> _
     <DataMember(Order:=39)> _
    Public Property Shpr_Telephone() As String
        Get
            Return Me._Shpr_Telephone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Telephone, value) = false) Then
                Me._Shpr_Telephone = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_City", DbType:="VarChar(100)")> _
     <DataMember(Order:=40)> _
    Public Property Shpr_City() As String
        Get
            ' VarChar(100), the same size as Shpr_State. Characters outside the column's code page
            ' may not survive a save.
            Return Me._Shpr_City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_City, value) = false) Then
                Me._Shpr_City = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_State", DbType:="VarChar(100)")> _
     <DataMember(Order:=41)> _
    Public Property Shpr_State() As String
        Get
            Return Me._Shpr_State
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_State, value) = false) Then
                Me._Shpr_State = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Country", DbType:="VarChar(30)")> _
     <DataMember(Order:=42)> _
    Public Property Shpr_Country() As String
        Get
            ' VarChar(30), the same size as Cons_Country and _3rdparty_Country. The setter stores
            ' any text, and nothing maps the value to a fixed list.
            Return Me._Shpr_Country
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Country, value) = false) Then
                Me._Shpr_Country = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_PostalCode", DbType:="VarChar(30)")> _
     <DataMember(Order:=43)> _
    Public Property Shpr_PostalCode() As String
        Get
            ' VarChar(30). It is kept as text, so leading zeros and spaces are preserved exactly
            ' as assigned.
            Return Me._Shpr_PostalCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_PostalCode, value) = false) Then
                Me._Shpr_PostalCode = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL. An unassigned ShipperID is written as 0; the column cannot hold NULL.
    ''' </summary>
    <Column(Storage:="_ShipperID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=44)> _
    Public Property ShipperID() As Integer
        Get
            ' Returns 0 when never assigned. This holds both for a new instance and for one
            ' deserialized from a message that omitted the element.
            Return Me._ShipperID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ShipperID = value) _
                        = false) Then
                Me._ShipperID = value
            End If
        End Set
    End Property

    <Column(Storage:="_ShipperTeamID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=45)> _
    Public Property ShipperTeamID() As Integer
        Get
            ' Stored separately from ShipperID. Nothing in this class relates the two numbers.
            Return Me._ShipperTeamID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ShipperTeamID = value) _
                        = false) Then
                Me._ShipperTeamID = value
            End If
        End Set
    End Property

    <Column(Storage:="_PrepaidRangeID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=46)> _
    Public Property PrepaidRangeID() As Integer
        Get
            ' Int NOT NULL, so 0 unless assigned. Nothing here checks the value against any range.
            Return Me._PrepaidRangeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._PrepaidRangeID = value) _
                        = false) Then
                Me._PrepaidRangeID = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Acct_No", DbType:="VarChar(50)")> _
     <DataMember(Order:=47)> _
    Public Property Cons_Acct_No() As String
        Get
            ' VarChar(50), the same size as Shpr_Acct_No and _3rdparty_Acct_No.
            Return Me._Cons_Acct_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Acct_No, value) = false) Then
                Me._Cons_Acct_No = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Name", DbType:="NVarChar(255)")> _
     <DataMember(Order:=48)> _
    Public Property Cons_Name() As String
        Get
            ' NVarChar(255), so any Unicode name up to 255 characters.
            Return Me._Cons_Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Name, value) = false) Then
                Me._Cons_Name = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_AttnOf", DbType:="NVarChar(255)")> _
     <DataMember(Order:=49)> _
    Public Property Cons_AttnOf() As String
        Get
            ' NVarChar(255). The shipper side uses Shpr_SentBy at the same size, and there is no
            ' Shpr_AttnOf property.
            Return Me._Cons_AttnOf
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_AttnOf, value) = false) Then
                Me._Cons_AttnOf = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Ref", DbType:="NVarChar(1024)")> _
     <DataMember(Order:=50)> _
    Public Property Cons_Ref() As String
        Get
            ' NVarChar(1024), while Cons_Ref2 allows 255.
            Return Me._Cons_Ref
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Ref, value) = false) Then
                Me._Cons_Ref = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Ref2", DbType:="NVarChar(255)")> _
     <DataMember(Order:=51)> _
    Public Property Cons_Ref2() As String
        Get
            Return Me._Cons_Ref2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Ref2, value) = false) Then
                Me._Cons_Ref2 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Address1", DbType:="NVarChar(255)")> _
     <DataMember(Order:=52)> _
    Public Property Cons_Address1() As String
        Get
            ' NVarChar(255), so the street line keeps any script even though Cons_City beside it
            ' is VarChar.
            Return Me._Cons_Address1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Address1, value) = false) Then
                Me._Cons_Address1 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Telephone", DbType:="VarChar(25)")> _
     <DataMember(Order:=53)> _
    Public Property Cons_Telephone() As String
        Get
            ' VarChar(25), the same size as Cons_Telephone2 and Cons_Mobile, but shorter than the
            ' 35 allowed for ConsigneeMobile.
            Return Me._Cons_Telephone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Telephone, value) = false) Then
                Me._Cons_Telephone = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_City", DbType:="VarChar(100)")> _
     <DataMember(Order:=54)> _
    Public Property Cons_City() As String
        Get
            ' VarChar(100). Non-Latin city names can lose characters on save, while Cons_Address1
            ' keeps them.
            Return Me._Cons_City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_City, value) = false) Then
                Me._Cons_City = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_State", DbType:="VarChar(100)")> _
     <DataMember(Order:=55)> _
    Public Property Cons_State() As String
        Get
            Return Me._Cons_State
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_State, value) = false) Then
                Me._Cons_State = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Country", DbType:="VarChar(30)")> _
     <DataMember(Order:=56)> _
    Public Property Cons_Country() As String
        Get
            Return Me._Cons_Country
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Country, value) = false) Then
                Me._Cons_Country = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_PostalCode", DbType:="VarChar(30)")> _
     <DataMember(Order:=57)> _
    Public Property Cons_PostalCode() As String
        Get
            Return Me._Cons_PostalCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_PostalCode, value) = false) Then
                Me._Cons_PostalCode = value
            End If
        End Set
    End Property

    <Column(Storage:="_ConsigneeID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=58)> _
    Public Property ConsigneeID() As Integer
        Get
            ' Int NOT NULL, so it reads 0 unless assigned. It is independent of the Cons_* text
            ' fields.
            Return Me._ConsigneeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ConsigneeID = value) _
                        = false) Then
                Me._ConsigneeID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column name starts with a digit, so it is given in brackets to quote it as an
    ''' identifier. A VB identifier cannot start with a digit, so the property carries a leading
    ''' underscore and its field a second one.
    ''' </summary>
    <Column(Name:="[3rdparty]", Storage:="__3rdparty", DbType:="VarChar(3)")> _
     <DataMember(Order:=59)> _
    Public Property _3rdparty() As String
        Get
            ' The DataMember has no Name, so the XML element is named after the property,
            ' "_3rdparty", leading underscore included. Renaming the property renames the element,
            ' while the column name "[3rdparty]" stays fixed.
            Return Me.__3rdparty
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty, value) = false) Then
                Me.__3rdparty = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Acct_No]", Storage:="__3rdparty_Acct_No", DbType:="VarChar(50)")> _
 <DataMember(Order:=60)> _
    Public Property _3rdparty_Acct_No() As String
        Get
            ' The Column Name is bracketed and explicit, so renaming this property leaves the SQL
            ' column unchanged but still changes the DataMember element name.
            Return Me.__3rdparty_Acct_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Acct_No, value) = false) Then
                Me.__3rdparty_Acct_No = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Name]", Storage:="__3rdparty_Name", DbType:="NVarChar(255)")> _
     <DataMember(Order:=61)> _
    Public Property _3rdparty_Name() As String
        Get
            ' NVarChar(255), matching Shpr_Name and Cons_Name.
            Return Me.__3rdparty_Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Name, value) = false) Then
                Me.__3rdparty_Name = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Name2]", Storage:="__3rdparty_Name2", DbType:="NVarChar(255)")> _
     <DataMember(Order:=62)> _
    Public Property _3rdparty_Name2() As String
        Get
            ' NVarChar(255), far wider than Shpr_Name2's 50.
            Return Me.__3rdparty_Name2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Name2, value) = false) Then
                Me.__3rdparty_Name2 = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_AttnOf]", Storage:="__3rdparty_AttnOf", DbType:="NVarChar(255)")> _
     <DataMember(Order:=63)> _
    Public Property _3rdparty_AttnOf() As String
        Get
            Return Me.__3rdparty_AttnOf
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_AttnOf, value) = false) Then
                Me.__3rdparty_AttnOf = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Ref]", Storage:="__3rdparty_Ref", DbType:="NVarChar(255)")> _
     <DataMember(Order:=64)> _
    Public Property _3rdparty_Ref() As String
        Get
            ' NVarChar(255). Shpr_Ref and Cons_Ref allow 1024, so this is the narrowest of the
            ' three first-reference columns.
            Return Me.__3rdparty_Ref
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Ref, value) = false) Then
                Me.__3rdparty_Ref = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Ref2]", Storage:="__3rdparty_Ref2", DbType:="NVarChar(255)")> _
     <DataMember(Order:=65)> _
    Public Property _3rdparty_Ref2() As String
        Get
            Return Me.__3rdparty_Ref2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Ref2, value) = false) Then
                Me.__3rdparty_Ref2 = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Address1]", Storage:="__3rdparty_Address1", DbType:="NVarChar(255)")> _
     <DataMember(Order:=66)> _
    Public Property _3rdparty_Address1() As String
        Get
            Return Me.__3rdparty_Address1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Address1, value) = false) Then
                Me.__3rdparty_Address1 = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Telephone]", Storage:="__3rdparty_Telephone", DbType:="VarChar(25)")> _
     <DataMember(Order:=67)> _
    Public Property _3rdparty_Telephone() As String
        Get
            ' VarChar(25). ThirdPartyMobile (35) and _3rdparty_Mobile (25) are further separate
            ' phone columns.
            Return Me.__3rdparty_Telephone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Telephone, value) = false) Then
                Me.__3rdparty_Telephone = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_City]", Storage:="__3rdparty_City", DbType:="VarChar(100)")> _
     <DataMember(Order:=68)> _
    Public Property _3rdparty_City() As String
        Get
            ' VarChar(100), the same size as Shpr_City and Cons_City.
            Return Me.__3rdparty_City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_City, value) = false) Then
                Me.__3rdparty_City = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_State]", Storage:="__3rdparty_State", DbType:="VarChar(100)")> _
     <DataMember(Order:=69)> _
    Public Property _3rdparty_State() As String
        Get
            Return Me.__3rdparty_State
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_State, value) = false) Then
                Me.__3rdparty_State = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Country]", Storage:="__3rdparty_Country", DbType:="VarChar(30)")> _
     <DataMember(Order:=70)> _
    Public Property _3rdparty_Country() As String
        Get
            Return Me.__3rdparty_Country
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Country, value) = false) Then
                Me.__3rdparty_Country = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_PostalCode]", Storage:="__3rdparty_PostalCode", DbType:="VarChar(30)")> _
     <DataMember(Order:=71)> _
    Public Property _3rdparty_PostalCode() As String
        Get
            ' VarChar(30), stored as text exactly as assigned.
            Return Me.__3rdparty_PostalCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_PostalCode, value) = false) Then
                Me.__3rdparty_PostalCode = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL like ShipperID and ConsigneeID. It is independent of the bracketed
    ''' third-party text columns.
    ''' </summary>
    <Column(Storage:="_ThirdPartyID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=72)> _
    Public Property ThirdPartyID() As Integer
        Get
            ' Returns 0 when unassigned. This id does not change when any bracketed third-party
            ' text column is set.
            Return Me._ThirdPartyID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ThirdPartyID = value) _
                        = false) Then
                Me._ThirdPartyID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable Int, so NULL and 0 are distinct here, unlike SRRStatus, which is NOT NULL.
    ''' </summary>
    <Column(Storage:="_Status", DbType:="Int")> _
     <DataMember(Order:=73)> _
    Public Property Status() As Integer?
        Get
            ' Status.GetValueOrDefault() returns 0 for an empty value, which merges NULL with a
            ' stored 0. Reading .Value on an empty value throws InvalidOperationException instead.
            Return Me._Status
        End Get
        Set(ByVal value As Integer?)
            If (Me._Status.Equals(value) = false) Then
                Me._Status = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds a single character. A longer string passes the setter but does not fit the column.
    ''' </summary>
    <Column(Storage:="_Type", DbType:="VarChar(1)")> _
     <DataMember(Order:=74)> _
    Public Property Type() As String
        Get
            Return Me._Type
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Type, value) = false) Then
                Me._Type = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar, so characters outside the column's code page may not survive a save. Limited to
    ''' 1000 characters.
    ''' </summary>
    <Column(Storage:="_Err_Description", DbType:="VarChar(1000)")> _
     <DataMember(Order:=75)> _
    Public Property Err_Description() As String
        Get
            ' Up to 1000 bytes in the column's code page. The setter stores longer text without
            ' complaint.
            Return Me._Err_Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Err_Description, value) = false) Then
                Me._Err_Description = value
            End If
        End Set
    End Property

    <Column(Storage:="_SourceID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=76)> _
    Public Property SourceID() As Integer
        Get
            ' Int NOT NULL, so 0 unless assigned. Nothing here validates the value.
            Return Me._SourceID
        End Get
        Set(ByVal value As Integer)
            If ((Me._SourceID = value) _
                        = false) Then
                Me._SourceID = value
            End If
        End Set
    End Property

    <Column(Storage:="_Services", DbType:="VarChar(50)")> _
     <DataMember(Order:=77)> _
    Public Property Services() As String
        Get
            ' One VarChar(50) string. The class does not split it into separate services.
            Return Me._Services
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Services, value) = false) Then
                Me._Services = value
            End If
        End Set
    End Property

    <Column(Storage:="_AlbeRelID", DbType:="Int")> _
     <DataMember(Order:=78)> _
    Public Property AlbeRelID() As Integer?
        Get
            ' Nullable Int, so Nothing and 0 are different stored values.
            Return Me._AlbeRelID
        End Get
        Set(ByVal value As Integer?)
            If (Me._AlbeRelID.Equals(value) = false) Then
                Me._AlbeRelID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Three states: True, False and Nothing, where Nothing is written as NULL. Nullable Equals
    ''' treats Nothing and False as different, so switching between them counts as a change. The
    ''' same applies to every Boolean? property here.
    ''' </summary>
    <Column(Storage:="_Skeleton", DbType:="Bit")> _
     <DataMember(Order:=79)> _
    Public Property Skeleton() As Boolean?
        Get
            ' In a VB If statement a Nothing Boolean? is treated as False. A test such as If
            ' rec.Skeleton Then therefore handles NULL and False alike, even though the setter
            ' keeps them apart.
            Return Me._Skeleton
        End Get
        Set(ByVal value As Boolean?)
            If (Me._Skeleton.Equals(value) = false) Then
                Me._Skeleton = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable, with the same rules as ConsolGUID. An assigned value is compared by all 16
    ''' bytes.
    ''' </summary>
    <Column(Storage:="_BagGUID", DbType:="UniqueIdentifier")> _
     <DataMember(Order:=80)> _
    Public Property BagGUID() As Guid?
        Get
            ' Returns Nothing when the record carries no bag GUID, so callers test HasValue before
            ' using .Value.
            Return Me._BagGUID
        End Get
        Set(ByVal value As Guid?)
            If (Me._BagGUID.Equals(value) = false) Then
                Me._BagGUID = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_FocusAcct", DbType:="VarChar(50)")> _
     <DataMember(Order:=81)> _
    Public Property Shpr_FocusAcct() As String
        Get
            ' VarChar(50), like Cons_FocusAcct and _3rdparty_FocusAcct. It is separate from
            ' Shpr_Acct_No and Shpr_Account.
            Return Me._Shpr_FocusAcct
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_FocusAcct, value) = false) Then
                Me._Shpr_FocusAcct = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_FocusAcct", DbType:="VarChar(50)")> _
     <DataMember(Order:=82)> _
    Public Property Cons_FocusAcct() As String
        Get
            Return Me._Cons_FocusAcct
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_FocusAcct, value) = false) Then
                Me._Cons_FocusAcct = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_FocusAcct]", Storage:="__3rdparty_FocusAcct", DbType:="VarChar(50)")> _
     <DataMember(Order:=83)> _
    Public Property _3rdparty_FocusAcct() As String
        Get
            ' Spelled with a lower-case p, like most third-party columns, unlike _3rdParty_Fax and
            ' _3rdParty_Email.
            Return Me.__3rdparty_FocusAcct
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_FocusAcct, value) = false) Then
                Me.__3rdparty_FocusAcct = value
            End If
        End Set
    End Property

    <Column(Storage:="_Reference1", DbType:="NVarChar(255)")> _
     <DataMember(Order:=84)> _
    Public Property Reference1() As String
        Get
            ' Reference1, Reference2 and Reference3 are independent NVarChar(255) columns. None of
            ' them is required, and their order carries no meaning in this class.
            Return Me._Reference1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Reference1, value) = false) Then
                Me._Reference1 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Reference2", DbType:="NVarChar(255)")> _
     <DataMember(Order:=85)> _
    Public Property Reference2() As String
        Get
            Return Me._Reference2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Reference2, value) = false) Then
                Me._Reference2 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Reference3", DbType:="NVarChar(255)")> _
     <DataMember(Order:=86)> _
    Public Property Reference3() As String
        Get
            Return Me._Reference3
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Reference3, value) = false) Then
                Me._Reference3 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Dest_Port", DbType:="VarChar(3)")> _
     <DataMember(Order:=87)> _
    Public Property Dest_Port() As String
        Get
            ' VarChar(3). It is separate from Dest_Station and DestinationLocationCode, which are
            ' also three characters, and nothing keeps the three in step.
            Return Me._Dest_Port
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Dest_Port, value) = false) Then
                Me._Dest_Port = value
            End If
        End Set
    End Property

    <Column(Storage:="_Accounting_Info", DbType:="VarChar(255)")> _
     <DataMember(Order:=88)> _
    Public Property Accounting_Info() As String
        Get
            ' VarChar(255), while Handling_Info is NVarChar(1000), so only handling text is stored
            ' as Unicode.
            Return Me._Accounting_Info
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Accounting_Info, value) = false) Then
                Me._Accounting_Info = value
            End If
        End Set
    End Property

    <Column(Storage:="_Handling_Info", DbType:="NVarChar(1000)")> _
     <DataMember(Order:=89)> _
    Public Property Handling_Info() As String
        Get
            ' NVarChar(1000), so any Unicode text up to 1000 characters.
            Return Me._Handling_Info
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Handling_Info, value) = false) Then
                Me._Handling_Info = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A single Real value, unrelated to the text column HAWBDimensions.
    ''' </summary>
    <Column(Storage:="_Dimensions", DbType:="Real")> _
     <DataMember(Order:=90)> _
    Public Property Dimensions() As Single?
        Get
            ' Nullable, so Nothing and 0 stay distinct. Any HAWBDimensions text is not parsed into
            ' this number.
            Return Me._Dimensions
        End Get
        Set(ByVal value As Single?)
            If (Me._Dimensions.Equals(value) = false) Then
                Me._Dimensions = value
            End If
        End Set
    End Property

    <Column(Storage:="_Package_Type", DbType:="VarChar(50)")> _
     <DataMember(Order:=91)> _
    Public Property Package_Type() As String
        Get
            ' VarChar(50) text. The setter does not check it against a list of package types.
            Return Me._Package_Type
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Package_Type, value) = false) Then
                Me._Package_Type = value
            End If
        End Set
    End Property

    <Column(Storage:="_Hazardous", DbType:="Bit")> _
     <DataMember(Order:=92)> _
    Public Property Hazardous() As Boolean?
        Get
            ' Set independently of HazardousMaterialsCodes. A record can carry codes while
            ' Hazardous is False or Nothing.
            Return Me._Hazardous
        End Get
        Set(ByVal value As Boolean?)
            If (Me._Hazardous.Equals(value) = false) Then
                Me._Hazardous = value
            End If
        End Set
    End Property

    <Column(Storage:="_Perishable", DbType:="Bit")> _
     <DataMember(Order:=93)> _
    Public Property Perishable() As Boolean?
        Get
            ' Three states, like every Boolean? flag here. Nothing in the class derives it from
            ' other fields.
            Return Me._Perishable
        End Get
        Set(ByVal value As Boolean?)
            If (Me._Perishable.Equals(value) = false) Then
                Me._Perishable = value
            End If
        End Set
    End Property

    <Column(Storage:="_Storage_Place", DbType:="VarChar(50)")> _
     <DataMember(Order:=94)> _
    Public Property Storage_Place() As String
        Get
            ' VarChar(50), the same size as Issuing_Place and Signatory.
            Return Me._Storage_Place
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Storage_Place, value) = false) Then
                Me._Storage_Place = value
            End If
        End Set
    End Property

    <Column(Storage:="_Issuing_Place", DbType:="VarChar(50)")> _
     <DataMember(Order:=95)> _
    Public Property Issuing_Place() As String
        Get
            ' VarChar(50). It is separate from IssueDate, and neither is filled from the other.
            Return Me._Issuing_Place
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Issuing_Place, value) = false) Then
                Me._Issuing_Place = value
            End If
        End Set
    End Property

    <Column(Storage:="_Signatory", DbType:="VarChar(50)")> _
     <DataMember(Order:=96)> _
    Public Property Signatory() As String
        Get
            ' VarChar(50). It is a separate column from the wider IssuingAgentSignature (255).
            Return Me._Signatory
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Signatory, value) = false) Then
                Me._Signatory = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real keeps about seven significant digits, so a rate such as 0.000123456789 is held as
    ''' roughly 0.0001234568. Any product with it inherits that precision.
    ''' </summary>
    <Column(Storage:="_Exchange_Rate", DbType:="Real")> _
     <DataMember(Order:=97)> _
    Public Property Exchange_Rate() As Single?
        Get
            ' Returns the stored Single? unchanged. The class performs no conversion with it, so
            ' the rate does not affect any amount field.
            Return Me._Exchange_Rate
        End Get
        Set(ByVal value As Single?)
            If (Me._Exchange_Rate.Equals(value) = false) Then
                Me._Exchange_Rate = value
            End If
        End Set
    End Property

    <Column(Storage:="_Carriage_Value", DbType:="Real")> _
     <DataMember(Order:=98)> _
    Public Property Carriage_Value() As Single?
        Get
            ' Nullable Real, with the same seven-digit precision as the other Single amounts.
            Return Me._Carriage_Value
        End Get
        Set(ByVal value As Single?)
            If (Me._Carriage_Value.Equals(value) = false) Then
                Me._Carriage_Value = value
            End If
        End Set
    End Property

    <Column(Storage:="_Goods_Value", DbType:="Real")> _
     <DataMember(Order:=99)> _
    Public Property Goods_Value() As Single?
        Get
            ' The amount is held as Real. Its currency, if any, sits in the Char(3)
            ' GoodsValueCurrency and may come back space-padded.
            Return Me._Goods_Value
        End Get
        Set(ByVal value As Single?)
            If (Me._Goods_Value.Equals(value) = false) Then
                Me._Goods_Value = value
            End If
        End Set
    End Property

    <Column(Storage:="_WtVal_PPD", DbType:="Bit")> _
     <DataMember(Order:=100)> _
    Public Property WtVal_PPD() As Boolean?
        Get
            ' WtVal_PPD and Others_PPD are separate three-state flags. Setting one does not affect
            ' the other.
            Return Me._WtVal_PPD
        End Get
        Set(ByVal value As Boolean?)
            If (Me._WtVal_PPD.Equals(value) = false) Then
                Me._WtVal_PPD = value
            End If
        End Set
    End Property

    <Column(Storage:="_Others_PPD", DbType:="Bit")> _
     <DataMember(Order:=101)> _
    Public Property Others_PPD() As Boolean?
        Get
            Return Me._Others_PPD
        End Get
        Set(ByVal value As Boolean?)
            If (Me._Others_PPD.Equals(value) = false) Then
                Me._Others_PPD = value
            End If
        End Set
    End Property

    <Column(Storage:="_IndividualContainer_No", DbType:="VarChar(50)")> _
     <DataMember(Order:=102)> _
    Public Property IndividualContainer_No() As String
        Get
            ' VarChar(50), stored as given. It is independent of Seal_No.
            Return Me._IndividualContainer_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._IndividualContainer_No, value) = false) Then
                Me._IndividualContainer_No = value
            End If
        End Set
    End Property

    <Column(Storage:="_Seal_No", DbType:="VarChar(50)")> _
     <DataMember(Order:=103)> _
    Public Property Seal_No() As String
        Get
            ' VarChar(50). Nothing here requires a seal number when a container number is set.
            Return Me._Seal_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Seal_No, value) = false) Then
                Me._Seal_No = value
            End If
        End Set
    End Property

    <Column(Storage:="_PO_No", DbType:="VarChar(50)")> _
     <DataMember(Order:=104)> _
    Public Property PO_No() As String
        Get
            ' VarChar(50). It is not checked against PickupNo or any reference field.
            Return Me._PO_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PO_No, value) = false) Then
                Me._PO_No = value
            End If
        End Set
    End Property

    <Column(Storage:="_OtherChargesText", DbType:="VarChar(255)")> _
     <DataMember(Order:=105)> _
    Public Property OtherChargesText() As String
        Get
            ' VarChar(255) free text. No charge amount is derived from it.
            Return Me._OtherChargesText
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._OtherChargesText, value) = false) Then
                Me._OtherChargesText = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Fax", DbType:="VarChar(50)")> _
     <DataMember(Order:=106)> _
    Public Property Shpr_Fax() As String
        Get
            ' VarChar(50), wider than the 25 allowed for Shpr_Telephone.
            Return Me._Shpr_Fax
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Fax, value) = false) Then
                Me._Shpr_Fax = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Email", DbType:="VarChar(50)")> _
     <DataMember(Order:=107)> _
    Public Property Shpr_Email() As String
        Get
            ' VarChar(50). The setter stores any string, and no address format is checked.
            Return Me._Shpr_Email
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Email, value) = false) Then
                Me._Shpr_Email = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Fax", DbType:="VarChar(50)")> _
     <DataMember(Order:=108)> _
    Public Property Cons_Fax() As String
        Get
            Return Me._Cons_Fax
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Fax, value) = false) Then
                Me._Cons_Fax = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Email", DbType:="VarChar(50)")> _
     <DataMember(Order:=109)> _
    Public Property Cons_Email() As String
        Get
            Return Me._Cons_Email
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Email, value) = false) Then
                Me._Cons_Email = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Account", DbType:="VarChar(50)")> _
     <DataMember(Order:=110)> _
    Public Property Shpr_Account() As String
        Get
            ' VarChar(50). It is a third shipper account column, alongside Shpr_Acct_No and
            ' Shpr_FocusAcct.
            Return Me._Shpr_Account
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Account, value) = false) Then
                Me._Shpr_Account = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Account", DbType:="VarChar(50)")> _
     <DataMember(Order:=111)> _
    Public Property Cons_Account() As String
        Get
            Return Me._Cons_Account
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Account, value) = false) Then
                Me._Cons_Account = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The bracketed name is the exact column spelling used in generated SQL. It is written
    ''' "3rdParty" here while most third-party columns use "3rdparty", and the Storage string
    ''' matches the field spelling __3rdParty_Fax.
    ''' </summary>
    <Column(Name:="[3rdParty_Fax]", Storage:="__3rdParty_Fax", DbType:="VarChar(50)")> _
     <DataMember(Order:=112)> _
    Public Property _3rdParty_Fax() As String
        Get
            ' The DataMember element is named "_3rdParty_Fax" with a capital P. XML names are
            ' case-sensitive, so consumers must use this exact casing, which differs from the
            ' other third-party elements.
            Return Me.__3rdParty_Fax
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdParty_Fax, value) = false) Then
                Me.__3rdParty_Fax = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdParty_Email]", Storage:="__3rdParty_Email", DbType:="VarChar(50)")> _
     <DataMember(Order:=113)> _
    Public Property _3rdParty_Email() As String
        Get
            Return Me.__3rdParty_Email
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdParty_Email, value) = false) Then
                Me.__3rdParty_Email = value
            End If
        End Set
    End Property

    <Column(Storage:="_PickupID", DbType:="Int")> _
     <DataMember(Order:=114)> _
    Public Property PickupID() As Integer?
        Get
            ' Nullable Int. Nothing here links it to PickupNo or PickupBy.
            Return Me._PickupID
        End Get
        Set(ByVal value As Integer?)
            If (Me._PickupID.Equals(value) = false) Then
                Me._PickupID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Three characters. It is independent of the per-amount currency codes such as COD_Cur and
    ''' Customs_Cur.
    ''' </summary>
    <Column(Storage:="_Currency_Code", DbType:="VarChar(3)")> _
     <DataMember(Order:=115)> _
    Public Property Currency_Code() As String
        Get
            ' Returned exactly as assigned, in whatever case the caller used.
            Return Me._Currency_Code
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Currency_Code, value) = false) Then
                Me._Currency_Code = value
            End If
        End Set
    End Property

    <Column(Storage:="_Special_Instructions", DbType:="NVarChar(255)")> _
     <DataMember(Order:=116)> _
    Public Property Special_Instructions() As String
        Get
            ' NVarChar(255), so Unicode is kept. Text longer than 255 characters passes this
            ' setter.
            Return Me._Special_Instructions
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Special_Instructions, value) = false) Then
                Me._Special_Instructions = value
            End If
        End Set
    End Property

    <Column(Storage:="_LegalizationRequired", DbType:="Bit")> _
     <DataMember(Order:=117)> _
    Public Property LegalizationRequired() As Boolean?
        Get
            ' Three states. Nothing and False are stored differently even though both can read as
            ' "not required".
            Return Me._LegalizationRequired
        End Get
        Set(ByVal value As Boolean?)
            If (Me._LegalizationRequired.Equals(value) = false) Then
                Me._LegalizationRequired = value
            End If
        End Set
    End Property

    <Column(Storage:="_InsuranceRequired", DbType:="Bit")> _
     <DataMember(Order:=118)> _
    Public Property InsuranceRequired() As Boolean?
        Get
            Return Me._InsuranceRequired
        End Get
        Set(ByVal value As Boolean?)
            If (Me._InsuranceRequired.Equals(value) = false) Then
                Me._InsuranceRequired = value
            End If
        End Set
    End Property

    <Column(Storage:="_PackingRequired", DbType:="Bit")> _
     <DataMember(Order:=119)> _
    Public Property PackingRequired() As Boolean?
        Get
            Return Me._PackingRequired
        End Get
        Set(ByVal value As Boolean?)
            If (Me._PackingRequired.Equals(value) = false) Then
                Me._PackingRequired = value
            End If
        End Set
    End Property

    <Column(Storage:="_LetterofCreditRequired", DbType:="Bit")> _
     <DataMember(Order:=120)> _
    Public Property LetterofCreditRequired() As Boolean?
        Get
            Return Me._LetterofCreditRequired
        End Get
        Set(ByVal value As Boolean?)
            If (Me._LetterofCreditRequired.Equals(value) = false) Then
                Me._LetterofCreditRequired = value
            End If
        End Set
    End Property

    <Column(Storage:="_PickupNo", DbType:="VarChar(255)")> _
     <DataMember(Order:=121)> _
    Public Property PickupNo() As String
        Get
            ' VarChar(255) text. It is separate from the numeric PickupID.
            Return Me._PickupNo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PickupNo, value) = false) Then
                Me._PickupNo = value
            End If
        End Set
    End Property

    <Column(Storage:="_AsAgreed", DbType:="Bit")> _
     <DataMember(Order:=122)> _
    Public Property AsAgreed() As Boolean?
        Get
            ' Three-state flag. A VB If treats Nothing as False, but the column keeps NULL apart
            ' from 0.
            Return Me._AsAgreed
        End Get
        Set(ByVal value As Boolean?)
            If (Me._AsAgreed.Equals(value) = false) Then
                Me._AsAgreed = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(3) is fixed length, and SQL pads shorter values with spaces. "AB" is read back as
    ''' "AB " with a trailing space, and String.Equals then treats a later assignment of "AB" as
    ''' a change.
    ''' </summary>
    <Column(Storage:="_PickupRequestEntity", DbType:="Char(3)")> _
     <DataMember(Order:=123)> _
    Public Property PickupRequestEntity() As String
        Get
            ' Char(3) text, unrelated to the Integer Entity field. Neither is converted into the
            ' other.
            Return Me._PickupRequestEntity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PickupRequestEntity, value) = false) Then
                Me._PickupRequestEntity = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' At most 8 characters.
    ''' </summary>
    <Column(Storage:="_Shipping_Term", DbType:="VarChar(8)")> _
     <DataMember(Order:=124)> _
    Public Property Shipping_Term() As String
        Get
            ' Up to 8 characters. Nothing here checks it against a fixed set of terms.
            Return Me._Shipping_Term
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shipping_Term, value) = false) Then
                Me._Shipping_Term = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL, written as 0 when unassigned.
    ''' </summary>
    <Column(Storage:="_BeyondOrigin", DbType:="Int NOT NULL")> _
     <DataMember(Order:=125)> _
    Public Property BeyondOrigin() As Integer
        Get
            ' Returns 0 when never assigned. Negative values also pass the setter.
            Return Me._BeyondOrigin
        End Get
        Set(ByVal value As Integer)
            If ((Me._BeyondOrigin = value) _
                        = false) Then
                Me._BeyondOrigin = value
            End If
        End Set
    End Property

    <Column(Storage:="_BeyondDestination", DbType:="Int NOT NULL")> _
     <DataMember(Order:=126)> _
    Public Property BeyondDestination() As Integer
        Get
            Return Me._BeyondDestination
        End Get
        Set(ByVal value As Integer)
            If ((Me._BeyondDestination = value) _
                        = false) Then
                Me._BeyondDestination = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL held as Boolean, so an unassigned value is saved as False.
    ''' </summary>
    <Column(Storage:="_GUILocked", DbType:="Bit NOT NULL")> _
     <DataMember(Order:=127)> _
    Public Property GUILocked() As Boolean
        Get
            ' Nothing in this class reads GUILocked. Setting it to True does not block any other
            ' setter.
            Return Me._GUILocked
        End Get
        Set(ByVal value As Boolean)
            If ((Me._GUILocked = value) _
                        = false) Then
                Me._GUILocked = value
            End If
        End Set
    End Property

    <Column(Storage:="_Created_By", DbType:="VarChar(20)")> _
     <DataMember(Order:=128)> _
    Public Property Created_By() As String
        Get
            ' VarChar(20), like Mod_By. Longer user names pass the setter.
            Return Me._Created_By
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Created_By, value) = false) Then
                Me._Created_By = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class stamps Created_By, Created_Date, Mod_By or Mod_Date. They hold
    ''' whatever the caller assigns, and Nothing writes NULL.
    ''' </summary>
    <Column(Storage:="_Created_Date", DbType:="DateTime")> _
     <DataMember(Order:=129)> _
    Public Property Created_Date() As Date?
        Get
            ' Nothing is a valid stored value. Once a date is held, .Value is the assigned date,
            ' subject to the 3.33 ms rounding of the DateTime column.
            Return Me._Created_Date
        End Get
        Set(ByVal value As Date?)
            If (Me._Created_Date.Equals(value) = false) Then
                Me._Created_Date = value
            End If
        End Set
    End Property

    <Column(Storage:="_Mod_By", DbType:="VarChar(20)")> _
     <DataMember(Order:=130)> _
    Public Property Mod_By() As String
        Get
            ' Held independently of Mod_Date. Setting one does not touch the other.
            Return Me._Mod_By
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Mod_By, value) = false) Then
                Me._Mod_By = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable DateTime with the same 3.33 ms storage precision as Pickup_Date.
    ''' </summary>
    <Column(Storage:="_Mod_Date", DbType:="DateTime")> _
     <DataMember(Order:=131)> _
    Public Property Mod_Date() As Date?
        Get
            ' Returns Nothing until a caller assigns a value.
            Return Me._Mod_Date
        End Get
        Set(ByVal value As Date?)
            If (Me._Mod_Date.Equals(value) = false) Then
                Me._Mod_Date = value
            End If
        End Set
    End Property

    <Column(Storage:="_ConsigneeTeamID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=132)> _
    Public Property ConsigneeTeamID() As Integer
        Get
            ' Int NOT NULL, so 0 when unassigned. It is stored apart from ConsigneeID.
            Return Me._ConsigneeTeamID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ConsigneeTeamID = value) _
                        = false) Then
                Me._ConsigneeTeamID = value
            End If
        End Set
    End Property

    <Column(Storage:="_ThirdPartyTeamID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=133)> _
    Public Property ThirdPartyTeamID() As Integer
        Get
            Return Me._ThirdPartyTeamID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ThirdPartyTeamID = value) _
                        = false) Then
                Me._ThirdPartyTeamID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL. Unrelated to Status, and 0 when never assigned.
    ''' </summary>
    <Column(Storage:="_SRRStatus", DbType:="Int NOT NULL")> _
     <DataMember(Order:=134)> _
    Public Property SRRStatus() As Integer
        Get
            ' 0 for a new record. The Status column beside it can instead be NULL.
            Return Me._SRRStatus
        End Get
        Set(ByVal value As Integer)
            If ((Me._SRRStatus = value) _
                        = false) Then
                Me._SRRStatus = value
            End If
        End Set
    End Property

    <Column(Storage:="_OriginLocationCode", DbType:="VarChar(3)")> _
     <DataMember(Order:=135)> _
    Public Property OriginLocationCode() As String
        Get
            ' VarChar(3). It is not linked to Org_Station or Origin_Port, which are also three
            ' characters.
            Return Me._OriginLocationCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._OriginLocationCode, value) = false) Then
                Me._OriginLocationCode = value
            End If
        End Set
    End Property

    <Column(Storage:="_DestinationLocationCode", DbType:="VarChar(3)")> _
     <DataMember(Order:=136)> _
    Public Property DestinationLocationCode() As String
        Get
            Return Me._DestinationLocationCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DestinationLocationCode, value) = false) Then
                Me._DestinationLocationCode = value
            End If
        End Set
    End Property

    <Column(Storage:="_Remarks", DbType:="VarChar(100)")> _
     <DataMember(Order:=137)> _
    Public Property Remarks() As String
        Get
            ' VarChar(100). It is narrower than Comments (1024) and Notes (1000), which are
            ' separate columns.
            Return Me._Remarks
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Remarks, value) = false) Then
                Me._Remarks = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(MAX) has no length limit below 2^31-1 bytes. It is a separate column from the
    ''' Real Dimensions.
    ''' </summary>
    <Column(Storage:="_HAWBDimensions", DbType:="VarChar(MAX)")> _
     <DataMember(Order:=138)> _
    Public Property HAWBDimensions() As String
        Get
            ' Returned as stored text. The class does not parse it or compare it with the Real
            ' Dimensions.
            Return Me._HAWBDimensions
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._HAWBDimensions, value) = false) Then
                Me._HAWBDimensions = value
            End If
        End Set
    End Property

    <Column(Storage:="_AdditionalAmtDescription", DbType:="VarChar(100)")> _
     <DataMember(Order:=139)> _
    Public Property AdditionalAmtDescription() As String
        Get
            ' Text only. No amount property in this class carries this description.
            Return Me._AdditionalAmtDescription
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._AdditionalAmtDescription, value) = false) Then
                Me._AdditionalAmtDescription = value
            End If
        End Set
    End Property

    <Column(Storage:="_PickupBy", DbType:="VarChar(50)")> _
     <DataMember(Order:=140)> _
    Public Property PickupBy() As String
        Get
            ' VarChar(50). It is unrelated to Pickup_Date or PickupNo in this class.
            Return Me._PickupBy
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PickupBy, value) = false) Then
                Me._PickupBy = value
            End If
        End Set
    End Property

    <Column(Storage:="_Vessel", DbType:="VarChar(50)")> _
     <DataMember(Order:=141)> _
    Public Property Vessel() As String
        Get
            ' VarChar(50) free text.
            Return Me._Vessel
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Vessel, value) = false) Then
                Me._Vessel = value
            End If
        End Set
    End Property

    <Column(Storage:="_PreCarriageBy", DbType:="VarChar(50)")> _
     <DataMember(Order:=142)> _
    Public Property PreCarriageBy() As String
        Get
            Return Me._PreCarriageBy
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PreCarriageBy, value) = false) Then
                Me._PreCarriageBy = value
            End If
        End Set
    End Property

    <Column(Storage:="_PlaceOfReceipt", DbType:="VarChar(20)")> _
     <DataMember(Order:=143)> _
    Public Property PlaceOfReceipt() As String
        Get
            ' VarChar(20), like PlaceOfDelivery. Both are shorter than the 255 allowed for
            ' PortOfLoading and PortOfDischarge.
            Return Me._PlaceOfReceipt
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PlaceOfReceipt, value) = false) Then
                Me._PlaceOfReceipt = value
            End If
        End Set
    End Property

    <Column(Storage:="_PlaceOfDelivery", DbType:="VarChar(20)")> _
     <DataMember(Order:=144)> _
    Public Property PlaceOfDelivery() As String
        Get
            Return Me._PlaceOfDelivery
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PlaceOfDelivery, value) = false) Then
                Me._PlaceOfDelivery = value
            End If
        End Set
    End Property

    <Column(Storage:="_MarksAndNumbers", DbType:="NVarChar(1000)")> _
     <DataMember(Order:=145)> _
    Public Property MarksAndNumbers() As String
        Get
            ' NVarChar(1000), so marks in any script up to 1000 characters.
            Return Me._MarksAndNumbers
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MarksAndNumbers, value) = false) Then
                Me._MarksAndNumbers = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable Bit with three states, like Skeleton.
    ''' </summary>
    <Column(Storage:="_Logistics", DbType:="Bit")> _
     <DataMember(Order:=146)> _
    Public Property Logistics() As Boolean?
        Get
            ' Three states, like Skeleton.
            Return Me._Logistics
        End Get
        Set(ByVal value As Boolean?)
            If (Me._Logistics.Equals(value) = false) Then
                Me._Logistics = value
            End If
        End Set
    End Property

    <Column(Storage:="_ForeignHAWBNumber", DbType:="VarChar(50)")> _
     <DataMember(Order:=147)> _
    Public Property ForeignHAWBNumber() As String
        Get
            ' VarChar(50). It is independent of Waybill_No and ReturnedHAWBNo.
            Return Me._ForeignHAWBNumber
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ForeignHAWBNumber, value) = false) Then
                Me._ForeignHAWBNumber = value
            End If
        End Set
    End Property

    <Column(Storage:="_SRNNo", DbType:="VarChar(200)")> _
     <DataMember(Order:=148)> _
    Public Property SRNNo() As String
        Get
            ' Returns only this VarChar(200) column. Values assigned through SRN_No are not
            ' reflected here.
            Return Me._SRNNo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SRNNo, value) = false) Then
                Me._SRNNo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallInt maps to Short, which holds -32768 to 32767. NOT NULL, so an unassigned value is
    ''' written as 0.
    ''' </summary>
    <Column(Storage:="_AddressVerification", DbType:="SmallInt NOT NULL")> _
     <DataMember(Order:=149)> _
    Public Property AddressVerification() As Short
        Get
            ' Returns 0 when unassigned. Values from -32768 to 32767 pass the setter unchecked.
            Return Me._AddressVerification
        End Get
        Set(ByVal value As Short)
            If ((Me._AddressVerification = value) _
                        = false) Then
                Me._AddressVerification = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(12), shorter than Waybill_No's 50. A longer number set here does not fit the
    ''' column.
    ''' </summary>
    <Column(Storage:="_ReturnedHAWBNo", DbType:="VarChar(12)")> _
     <DataMember(Order:=150)> _
    Public Property ReturnedHAWBNo() As String
        Get
            ' Returned as assigned, even when longer than the 12 characters the column holds.
            Return Me._ReturnedHAWBNo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ReturnedHAWBNo, value) = false) Then
                Me._ReturnedHAWBNo = value
            End If
        End Set
    End Property

    <Column(Storage:="_ThirdPartyEntity", DbType:="VarChar(3)")> _
     <DataMember(Order:=151)> _
    Public Property ThirdPartyEntity() As String
        Get
            ' VarChar(3). It is not derived from Entity or from any third-party field.
            Return Me._ThirdPartyEntity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ThirdPartyEntity, value) = false) Then
                Me._ThirdPartyEntity = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Float gives about 15 significant digits, so 1234567.89 round-trips intact here, unlike
    ''' in the Real column Wgt_Charge.
    ''' </summary>
    <Column(Storage:="_WgtCharge", DbType:="Float NOT NULL")> _
     <DataMember(Order:=152)> _
    Public Property WgtCharge() As Double
        Get
            ' Example: 0.1 + 0.2 computed in Double is 0.30000000000000004, so assigning 0.3
            ' afterwards counts as a change and is stored.
            Return Me._WgtCharge
        End Get
        Set(ByVal value As Double)
            ' As with Single, = on Double is False for NaN against NaN, so repeated NaN
            ' assignments are always written.
            If ((Me._WgtCharge = value) _
                        = false) Then
                Me._WgtCharge = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Float NOT NULL, so an unassigned amount is stored as 0. It is independent of Collect_Amt
    ''' and of Collect_Cur.
    ''' </summary>
    <Column(Storage:="_CollectAmount", DbType:="Float NOT NULL")> _
     <DataMember(Order:=153)> _
    Public Property CollectAmount() As Double
        Get
            ' Returns 0 when never assigned. It is separate from the nullable Collect_Amt.
            Return Me._CollectAmount
        End Get
        Set(ByVal value As Double)
            If ((Me._CollectAmount = value) _
                        = false) Then
                Me._CollectAmount = value
            End If
        End Set
    End Property

    <Column(Storage:="_FreightRates", DbType:="VarChar(1024)")> _
     <DataMember(Order:=154)> _
    Public Property FreightRates() As String
        Get
            ' VarChar(1024). Longer text passes the setter unchanged.
            Return Me._FreightRates
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._FreightRates, value) = false) Then
                Me._FreightRates = value
            End If
        End Set
    End Property

    <Column(Storage:="_Comments", DbType:="VarChar(1024)")> _
     <DataMember(Order:=155)> _
    Public Property Comments() As String
        Get
            ' VarChar(1024). It is a separate column from Notes and Remarks.
            Return Me._Comments
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Comments, value) = false) Then
                Me._Comments = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable UniqueIdentifier, so Nothing is written as NULL. The same applies to ConsolGUID
    ''' and BagGUID.
    ''' </summary>
    <Column(Storage:="_CollectionGuid", DbType:="UniqueIdentifier")> _
     <DataMember(Order:=156)> _
    Public Property CollectionGuid() As Guid?
        Get
            ' Returns Nothing when no collection GUID is held.
            Return Me._CollectionGuid
        End Get
        Set(ByVal value As Guid?)
            If (Me._CollectionGuid.Equals(value) = false) Then
                Me._CollectionGuid = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real NOT NULL, so Cube is 0 when unset, while CubeUnit may be NULL. A nonzero Cube with
    ''' no unit is accepted.
    ''' </summary>
    <Column(Storage:="_Cube", DbType:="Real NOT NULL")> _
     <DataMember(Order:=157)> _
    Public Property Cube() As Single
        Get
            ' Returns 0 for an unassigned record. Single precision applies, as for COD_Value.
            Return Me._Cube
        End Get
        Set(ByVal value As Single)
            If ((Me._Cube = value) _
                        = false) Then
                Me._Cube = value
            End If
        End Set
    End Property

    <Column(Storage:="_CubeUnit", DbType:="VarChar(3)")> _
     <DataMember(Order:=158)> _
    Public Property CubeUnit() As String
        Get
            ' VarChar(3) text. Nothing converts Cube between units.
            Return Me._CubeUnit
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CubeUnit, value) = false) Then
                Me._CubeUnit = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime stores minutes only, rounding the seconds. For example, 10:15:29 is stored
    ''' as 10:15 and 10:15:30 as 10:16. Its range is also narrower than .NET Date, and a value
    ''' outside it fails on save.
    ''' </summary>
    <Column(Storage:="_DueDate", DbType:="SmallDateTime")> _
     <DataMember(Order:=159)> _
    Public Property DueDate() As Date?
        Get
            ' Returns Nothing until assigned. After a reload, the time part carries whole minutes
            ' only.
            Return Me._DueDate
        End Get
        Set(ByVal value As Date?)
            ' Nullable Date Equals compares ticks and ignores Kind, like Date.Compare. A value
            ' re-read after minute rounding will differ from the one first assigned.
            If (Me._DueDate.Equals(value) = false) Then
                Me._DueDate = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' TinyInt maps to Byte, which holds 0 to 255. A caller converting a larger Integer gets an
    ''' overflow at the conversion, before this setter runs.
    ''' </summary>
    <Column(Storage:="_TransportType", DbType:="TinyInt NOT NULL")> _
     <DataMember(Order:=160)> _
    Public Property TransportType() As Byte
        Get
            ' 0 when never assigned.
            Return Me._TransportType
        End Get
        Set(ByVal value As Byte)
            If ((Me._TransportType = value) _
                        = false) Then
                Me._TransportType = value
            End If
        End Set
    End Property

    <Column(Storage:="_Origin_Port", DbType:="VarChar(3)")> _
     <DataMember(Order:=161)> _
    Public Property Origin_Port() As String
        Get
            ' VarChar(3), while PortOfLoading allows 255. The two are not linked.
            Return Me._Origin_Port
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Origin_Port, value) = false) Then
                Me._Origin_Port = value
            End If
        End Set
    End Property

    <Column(Storage:="_PortOfLoading", DbType:="VarChar(255)")> _
     <DataMember(Order:=162)> _
    Public Property PortOfLoading() As String
        Get
            ' VarChar(255) free text, like PortOfDischarge.
            Return Me._PortOfLoading
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PortOfLoading, value) = false) Then
                Me._PortOfLoading = value
            End If
        End Set
    End Property

    <Column(Storage:="_PortOfDischarge", DbType:="VarChar(255)")> _
     <DataMember(Order:=163)> _
    Public Property PortOfDischarge() As String
        Get
            Return Me._PortOfDischarge
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PortOfDischarge, value) = false) Then
                Me._PortOfDischarge = value
            End If
        End Set
    End Property

    <Column(Storage:="_NumberOfOriginals", DbType:="VarChar(50)")> _
     <DataMember(Order:=164)> _
    Public Property NumberOfOriginals() As String
        Get
            ' Stored as text, so "3" and "three" are both accepted. A caller wanting a number must
            ' parse it.
            Return Me._NumberOfOriginals
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._NumberOfOriginals, value) = false) Then
                Me._NumberOfOriginals = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable DateTime. Nothing is written as NULL, and any value below the SQL DateTime
    ''' range fails on save.
    ''' </summary>
    <Column(Storage:="_IssueDate", DbType:="DateTime")> _
     <DataMember(Order:=165)> _
    Public Property IssueDate() As Date?
        Get
            ' Returns Nothing until assigned.
            Return Me._IssueDate
        End Get
        Set(ByVal value As Date?)
            If (Me._IssueDate.Equals(value) = false) Then
                Me._IssueDate = value
            End If
        End Set
    End Property

    <Column(Storage:="_CustomsReference", DbType:="VarChar(50)")> _
     <DataMember(Order:=166)> _
    Public Property CustomsReference() As String
        Get
            ' VarChar(50). It is independent of CustomsDeclarationID and CustomsStatus.
            Return Me._CustomsReference
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CustomsReference, value) = false) Then
                Me._CustomsReference = value
            End If
        End Set
    End Property

    <Column(Storage:="_Notes", DbType:="VarChar(1000)")> _
     <DataMember(Order:=167)> _
    Public Property Notes() As String
        Get
            ' VarChar(1000).
            Return Me._Notes
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Notes, value) = false) Then
                Me._Notes = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Separate from Shpr_Mobile, which is VarChar(25). Each column keeps its own length limit.
    ''' </summary>
    <Column(Storage:="_ShipperMobile", DbType:="VarChar(35)")> _
     <DataMember(Order:=168)> _
    Public Property ShipperMobile() As String
        Get
            Return Me._ShipperMobile
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ShipperMobile, value) = false) Then
                Me._ShipperMobile = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Separate from Cons_Mobile (VarChar(25)). Both may hold different numbers.
    ''' </summary>
    <Column(Storage:="_ConsigneeMobile", DbType:="VarChar(35)")> _
     <DataMember(Order:=169)> _
    Public Property ConsigneeMobile() As String
        Get
            Return Me._ConsigneeMobile
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ConsigneeMobile, value) = false) Then
                Me._ConsigneeMobile = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Separate from _3rdparty_Mobile, with a length limit of 35 against 25.
    ''' </summary>
    <Column(Storage:="_ThirdPartyMobile", DbType:="VarChar(35)")> _
     <DataMember(Order:=170)> _
    Public Property ThirdPartyMobile() As String
        Get
            Return Me._ThirdPartyMobile
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ThirdPartyMobile, value) = false) Then
                Me._ThirdPartyMobile = value
            End If
        End Set
    End Property

    <Column(Storage:="_AOG", DbType:="Bit")> _
     <DataMember(Order:=171)> _
    Public Property AOG() As Boolean?
        Get
            ' Three states, like the other Boolean? flags.
            Return Me._AOG
        End Get
        Set(ByVal value As Boolean?)
            If (Me._AOG.Equals(value) = false) Then
                Me._AOG = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallInt NOT NULL held as Short, with the same -32768 to 32767 range and the same
    ''' unassigned value of 0.
    ''' </summary>
    <Column(Storage:="_Scheme", DbType:="SmallInt NOT NULL")> _
     <DataMember(Order:=172)> _
    Public Property Scheme() As Short
        Get
            ' 0 when unassigned. With VB's default overflow checking, Short arithmetic such as
            ' 32767 + 1 throws OverflowException before this setter is reached.
            Return Me._Scheme
        End Get
        Set(ByVal value As Short)
            If ((Me._Scheme = value) _
                        = false) Then
                Me._Scheme = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL, so a record that never sets Import is stored as False.
    ''' </summary>
    <Column(Storage:="_Import", DbType:="Bit NOT NULL")> _
     <DataMember(Order:=173)> _
    Public Property Import() As Boolean
        Get
            ' False when never assigned. Nothing in this class reads it.
            Return Me._Import
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Import = value) _
                        = false) Then
                Me._Import = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL. It is separate from the text columns CustomsReference and CustomsStatus,
    ''' and nothing here keeps them consistent.
    ''' </summary>
    <Column(Storage:="_CustomsDeclarationID", DbType:="Int NOT NULL")> _
     <DataMember(Order:=174)> _
    Public Property CustomsDeclarationID() As Integer
        Get
            ' 0 when unassigned. Nothing here checks that a matching declaration exists.
            Return Me._CustomsDeclarationID
        End Get
        Set(ByVal value As Integer)
            If ((Me._CustomsDeclarationID = value) _
                        = false) Then
                Me._CustomsDeclarationID = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Telephone2", DbType:="VarChar(25)")> _
     <DataMember(Order:=175)> _
    Public Property Shpr_Telephone2() As String
        Get
            ' VarChar(25), like Shpr_Telephone. The two are separate columns.
            Return Me._Shpr_Telephone2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Telephone2, value) = false) Then
                Me._Shpr_Telephone2 = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(25), ten characters shorter than the ShipperMobile column.
    ''' </summary>
    <Column(Storage:="_Shpr_Mobile", DbType:="VarChar(25)")> _
     <DataMember(Order:=176)> _
    Public Property Shpr_Mobile() As String
        Get
            Return Me._Shpr_Mobile
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Mobile, value) = false) Then
                Me._Shpr_Mobile = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Telephone2", DbType:="VarChar(25)")> _
     <DataMember(Order:=177)> _
    Public Property Cons_Telephone2() As String
        Get
            Return Me._Cons_Telephone2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Telephone2, value) = false) Then
                Me._Cons_Telephone2 = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Mobile", DbType:="VarChar(25)")> _
     <DataMember(Order:=178)> _
    Public Property Cons_Mobile() As String
        Get
            ' VarChar(25). It is separate from ConsigneeMobile, which allows 35.
            Return Me._Cons_Mobile
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Mobile, value) = false) Then
                Me._Cons_Mobile = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Telephone2]", Storage:="__3rdparty_Telephone2", DbType:="VarChar(25)")> _
     <DataMember(Order:=179)> _
    Public Property _3rdparty_Telephone2() As String
        Get
            Return Me.__3rdparty_Telephone2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Telephone2, value) = false) Then
                Me.__3rdparty_Telephone2 = value
            End If
        End Set
    End Property

    <Column(Name:="[3rdparty_Mobile]", Storage:="__3rdparty_Mobile", DbType:="VarChar(25)")> _
     <DataMember(Order:=180)> _
    Public Property _3rdparty_Mobile() As String
        Get
            ' VarChar(25). ThirdPartyMobile is a separate, wider column.
            Return Me.__3rdparty_Mobile
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me.__3rdparty_Mobile, value) = false) Then
                Me.__3rdparty_Mobile = value
            End If
        End Set
    End Property

    <Column(Storage:="_CustomsStatus", DbType:="VarChar(25)")> _
     <DataMember(Order:=181)> _
    Public Property CustomsStatus() As String
        Get
            ' VarChar(25) text, unrelated to the Integer Status and SRRStatus.
            Return Me._CustomsStatus
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CustomsStatus, value) = false) Then
                Me._CustomsStatus = value
            End If
        End Set
    End Property

    <Column(Storage:="_IssuingAgentSignature", DbType:="VarChar(255)")> _
     <DataMember(Order:=182)> _
    Public Property IssuingAgentSignature() As String
        Get
            ' VarChar(255), wider than Signatory's 50.
            Return Me._IssuingAgentSignature
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._IssuingAgentSignature, value) = false) Then
                Me._IssuingAgentSignature = value
            End If
        End Set
    End Property

    <Column(Storage:="_IncoTermPlaceOfDelivery", DbType:="VarChar(50)")> _
     <DataMember(Order:=183)> _
    Public Property IncoTermPlaceOfDelivery() As String
        Get
            ' VarChar(50). It is independent of Shipping_Term and PlaceOfDelivery.
            Return Me._IncoTermPlaceOfDelivery
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._IncoTermPlaceOfDelivery, value) = false) Then
                Me._IncoTermPlaceOfDelivery = value
            End If
        End Set
    End Property

    <Column(Storage:="_SecurityStatus", DbType:="VarChar(25)")> _
     <DataMember(Order:=184)> _
    Public Property SecurityStatus() As String
        Get
            ' VarChar(25). SecurityStatusComment holds longer free text in a separate column.
            Return Me._SecurityStatus
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SecurityStatus, value) = false) Then
                Me._SecurityStatus = value
            End If
        End Set
    End Property

    <Column(Storage:="_SecurityStatusComment", DbType:="VarChar(255)")> _
     <DataMember(Order:=185)> _
    Public Property SecurityStatusComment() As String
        Get
            Return Me._SecurityStatusComment
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SecurityStatusComment, value) = false) Then
                Me._SecurityStatusComment = value
            End If
        End Set
    End Property

    <Column(Storage:="_HazardousMaterialsCodes", DbType:="VarChar(255)")> _
     <DataMember(Order:=186)> _
    Public Property HazardousMaterialsCodes() As String
        Get
            ' VarChar(255) text. Setting it does not change the Hazardous flag.
            Return Me._HazardousMaterialsCodes
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._HazardousMaterialsCodes, value) = false) Then
                Me._HazardousMaterialsCodes = value
            End If
        End Set
    End Property

    <Column(Storage:="_Shpr_Details", DbType:="NVarChar(512)")> _
     <DataMember(Order:=187)> _
    Public Property Shpr_Details() As String
        Get
            ' NVarChar(512). It is not built from the Shpr_* fields.
            Return Me._Shpr_Details
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Details, value) = false) Then
                Me._Shpr_Details = value
            End If
        End Set
    End Property

    <Column(Storage:="_Cons_Details", DbType:="NVarChar(512)")> _
     <DataMember(Order:=188)> _
    Public Property Cons_Details() As String
        Get
            Return Me._Cons_Details
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Cons_Details, value) = false) Then
                Me._Cons_Details = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fixed-length Char(3) like PickupRequestEntity, so values shorter than three characters
    ''' come back space-padded. Goods_Value holds the amount in a separate Real column, and
    ''' nothing in this class ties the two together.
    ''' </summary>
    <Column(Storage:="_GoodsValueCurrency", DbType:="Char(3)")> _
     <DataMember(Order:=189)> _
    Public Property GoodsValueCurrency() As String
        Get
            ' Char(3), so a shorter code comes back space-padded after a reload.
            Return Me._GoodsValueCurrency
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._GoodsValueCurrency, value) = false) Then
                Me._GoodsValueCurrency = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(30), so any Unicode text up to 30 characters.
    ''' </summary>
    <Column(Storage:="_EntryType", DbType:="NVarChar(30)")> _
     <DataMember(Order:=190)> _
    Public Property EntryType() As String
        Get
            ' Highest Order in the contract, 190. Returned as assigned.
            Return Me._EntryType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._EntryType, value) = false) Then
                Me._EntryType = value
            End If
        End Set
    End Property

End Class
