Imports System.Data.Linq.Mapping

Namespace Contracts

''' <summary>
''' Maps each instance to one row of dbo.Pack_Waybills. Every property below follows one pattern. It
''' compares the incoming value with the stored field and, only when they differ, raises
''' PropertyChanging, writes the field, then raises PropertyChanged with the property's name.
''' Assigning an equal value raises nothing, so a change tracker sees no edit.
''' </summary>
<Table(Name:="dbo.Pack_Waybills")>
Public Class PackWaybillRecord
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' Fields start at their type defaults: Nothing for strings and nullables, zero for numbers,
    ''' False for Boolean, the default Date for TS. No setter checks length, range or null. Column
    ''' limits are enforced only by the database when changes are submitted.
    ''' </summary>
    Private _ID As System.Int32

    ''' <summary>
    ''' Guid is a value type, so this field cannot hold Nothing and always has a value to send for
    ''' its NOT NULL column. Nothing in this class generates a Guid, so the INSERT carries whatever
    ''' the caller assigned.
    ''' </summary>
    Private _Waybill_PACKRegGUID As System.Guid

    ''' <summary>
    ''' Starts at 0. Unlike _ID, it is not marked as database generated, so a record inserted
    ''' without assigning Local_WaybillID stores 0 in this column.
    ''' </summary>
    Private _Local_WaybillID As System.Int32

    ''' <summary>
    ''' Every String field starts as Nothing. Exactly three of them, _Waybill_No, _Weight_Unit and
    ''' _Notify_Other_Email, back NOT NULL columns marked CanBeNull:=False. All the other string
    ''' columns accept NULL.
    ''' </summary>
    Private _Waybill_No As String

    ''' <summary>
    ''' Starts at 0, which the SmallInt NOT NULL column accepts. Leaving Shpt_Status unassigned does
    ''' not make an insert fail; the row simply records status 0.
    ''' </summary>
    Private _Shpt_Status As System.Int16

    Private _Origin_Entity As String

    Private _Dest_Entity As String

    Private _Origin_Location As String

    Private _Dest_Location As String

    ''' <summary>
    ''' Nullable, so an unassigned shipper id is written as NULL. Assigning 0 stores the number 0
    ''' instead, and a query that filters on this column tells NULL and 0 apart.
    ''' </summary>
    Private _Shpr_ID As System.Nullable(Of Int32)

    Private _Shpr_Acct_No As String

    Private _Shpr_Ref_No As String

    Private _Shpr_Name As String

    Private _Shpr_Addr1 As String

    Private _Shpr_Addr2 As String

    Private _Shpr_Addr3 As String

    Private _Shpr_City As String

    Private _Shpr_State As String

    Private _Shpr_Country As String

    Private _Shpr_Zip As String

    Private _Shpr_Phone1 As String

    Private _Shpr_Fax As String

    Private _Shpr_ContDept As String

    Private _Shpr_Mobile As String

    Private _Shpr_Email As String

    ''' <summary>
    ''' The shipper and recipient residential flags and the six Notify_ flags are plain Booleans
    ''' with no null state. _Thrd_IsResidential and _SendCommercialInvoice are the only nullable
    ''' Boolean fields.
    ''' </summary>
    Private _Shpr_IsResidential As Boolean

    Private _Rcpt_ID As System.Nullable(Of Int32)

    Private _Rcpt_Acct_No As String

    Private _Rcpt_Ref_No As String

    Private _Rcpt_Name As String

    Private _Rcpt_Addr1 As String

    Private _Rcpt_Addr2 As String

    Private _Rcpt_Addr3 As String

    Private _Rcpt_City As String

    Private _Rcpt_State As String

    Private _Rcpt_Country As String

    Private _Rcpt_Zip As String

    Private _Rcpt_Phone1 As String

    Private _Rcpt_Fax As String

    Private _Rcpt_ContDept As String

    Private _Rcpt_Mobile As String

    Private _Rcpt_Email As String

    Private _Rcpt_IsResidential As Boolean

    Private _Thrd_Acct_No As String

    Private _Thrd_Country As String

    Private _Waybill_Ref As String

    ''' <summary>
    ''' Starts as Nothing and is stored as NULL. The minute rounding described on Ship_Date applies
    ''' only once a date is assigned and saved.
    ''' </summary>
    Private _Ship_Date As System.Nullable(Of Date)

    Private _Product_Group As String

    Private _Product_Type As String

    Private _Services As String

    Private _Description_Of_Goods As String

    Private _Goods_OriginCountry As String

    ''' <summary>
    ''' One of six nullable Single fields, together with customs value, insurance value and the
    ''' three dimensions. Weight, chargeable weight, cube and total price are plain Single and can
    ''' never be Nothing.
    ''' </summary>
    Private _COD_Value As System.Nullable(Of Single)

    Private _COD_Currency As String

    Private _Customs_Value As System.Nullable(Of Single)

    Private _Customs_Currency As String

    ''' <summary>
    ''' A plain Single, so weight has no missing state. An unassigned record saves 0 in the Real NOT
    ''' NULL column, and 0 cannot be told apart from a weight that was never entered.
    ''' </summary>
    Private _Weight As Single

    Private _Chargeable_Weight As Single

    Private _Weight_Unit As String

    Private _Cube As Single

    Private _CubeUnit As String

    Private _Shpt_DimL As System.Nullable(Of Single)

    Private _Shpt_DimW As System.Nullable(Of Single)

    Private _Shpt_DimH As System.Nullable(Of Single)

    Private _Shpt_DimUnit As String

    Private _No_of_Pieces As System.Nullable(Of Integer)

    Private _Comments As String

    Private _Payment_method As String

    ''' <summary>
    ''' Starts as Nothing, so the Char(1) column is written as NULL until one character is assigned.
    ''' </summary>
    Private _CMT As System.Nullable(Of Char)

    Private _Notify_Shipper_Shipping As Boolean

    Private _Notify_Shipper_Delivery As Boolean

    Private _Notify_Receiver_Shipping As Boolean

    Private _Notify_Receiver_Delivery As Boolean

    Private _Notify_Other_Shipper As Boolean

    Private _Notify_Other_Delivery As Boolean

    Private _Notify_Other_Email As String

    Private _Total_Price As Single

    Private _Price_Currency As String

    Private _Manifest_ID As System.Nullable(Of Integer)

    Private _Pickup_ID As System.Nullable(Of Integer)

    Private _Hist_CurrentStatus As String

    ''' <summary>
    ''' Nothing until assigned, so a record with no delivery recorded stores NULL for the delivery
    ''' time.
    ''' </summary>
    Private _Hist_DeliveredDateTime As System.Nullable(Of Date)

    Private _Hist_DeliveredTo As String

    Private _ModifiedBy As String

    Private _ModifiedDate As System.Nullable(Of Date)

    Private _CreatedBy As String

    ''' <summary>
    ''' The only non-nullable Date field in the class. Its starting value is the default Date that
    ''' the TS property comment describes.
    ''' </summary>
    Private _TS As Date

    ''' <summary>
    ''' Both pickup time fields start as Nothing and stay NULL in the row until assigned.
    ''' </summary>
    Private _Pickup_Ready_Time As System.Nullable(Of Date)

    Private _Pickup_Latest_Time As System.Nullable(Of Date)

    Private _Thrd_Name As String

    Private _Thrd_Ref As String

    Private _Thrd_Addr1 As String

    Private _Thrd_Addr2 As String

    Private _Thrd_Addr3 As String

    Private _Thrd_City As String

    Private _Thrd_State As String

    Private _Thrd_Zip As String

    Private _Thrd_Phone As String

    Private _Thrd_Fax As String

    Private _Thrd_Contact As String

    Private _Thrd_Mobile As String

    Private _Thrd_Email As String

    Private _Thrd_IsResidential As System.Nullable(Of Boolean)

    Private _Thrd_Entity As String

    ''' <summary>
    ''' _SourceID and _Scheme both start at 0, which their SmallInt NOT NULL columns accept, so an
    ''' insert succeeds with neither one assigned.
    ''' </summary>
    Private _SourceID As System.Int16

    Private _Scheme As System.Int16

    Private _Shpr_SentBy As String

    Private _ForeignHAWBNumber As String

    Private _ExeVersion As String

    Private _Shpr_Ref As String

    Private _Shpr_Ref2 As String

    Private _Rcpt_Ref As String

    Private _Rcpt_Ref2 As String

    Private _Dimensions As String

    Private _CollectionGUID As System.Nullable(Of Guid)

    ''' <summary>
    ''' Starts as Nothing, not False. A record that never sets SendCommercialInvoice stores NULL in
    ''' the Bit column.
    ''' </summary>
    Private _SendCommercialInvoice As System.Nullable(Of Boolean)

    Private _SRN_No As String

    Private _Waybill_Ref2 As String

    Private _Insurance_Value As System.Nullable(Of Single)

    Private _Insurance_Cur As String

    ''' <summary>
    ''' One string holding up to 2048 Unicode characters. It starts as Nothing and is stored as NULL
    ''' until assigned.
    ''' </summary>
    Private _AdditionalProperties As String

    ''' <summary>
    ''' The fields are declared in the same order as the properties below. Each one is named by
    ''' exactly one Storage setting, and that is how LINQ to SQL finds the field when it loads a
    ''' row.
    ''' </summary>
    Private _Waybill_Type As String

    ''' <summary>
    ''' Assigns no field, so the NOT NULL string columns and TS still need values from the caller
    ''' before an insert.
    ''' </summary>
    Public Sub New()
        ' Object's constructor sets nothing, so every field keeps its type default. No setter runs
        ' during construction, so a new record raises no PropertyChanging or PropertyChanged
        ' before its first assignment.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Primary key filled in by the database identity column. IsDbGenerated leaves it out of the
    ''' INSERT, and AutoSync.OnInsert reads the generated value back after the insert. Because
    ''' Storage names the field on every column here, values that LINQ to SQL loads or syncs go
    ''' straight into the fields, not through these setters, so they raise no events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
    Public Property ID() As Integer
        Get
            ' On a record that has not been submitted, this returns whatever the field holds,
            ' normally 0. After SubmitChanges inserts the row, later reads return the identity
            ' value that AutoSync wrote into _ID.
            Return Me._ID
        End Get

        Set(ByVal value As Integer)
            ' Assigning ID on a new record still raises both events and writes the field. The
            ' INSERT omits the column, and the generated value read back afterwards overwrites
            ' what was assigned.
            If (Me._ID <> value) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike ID, this column has neither IsDbGenerated nor AutoSync. The Guid held in the field is
    ''' sent in the INSERT as it stands and is not read back.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Waybill_PACKRegGUID", DbType:="UniqueIdentifier NOT NULL")>
    Public Property Waybill_PACKRegGUID() As Guid
        Get
            Return Me._Waybill_PACKRegGUID
        End Get

        Set(ByVal value As Guid)
            ' Guids compare by value. (a = b) = False is a plain not-equal test.
            If ((Me._Waybill_PACKRegGUID = value) = False) Then
                Me.SendPropertyChanging()
                Me._Waybill_PACKRegGUID = value
                Me.SendPropertyChanged("Waybill_PACKRegGUID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Local_WaybillID is a separate column from the identity ID. Nothing in this class links or
    ''' derives one from the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Local_WaybillID", DbType:="Int NOT NULL")>
    Public Property Local_WaybillID() As Integer
        Get
            Return Me._Local_WaybillID
        End Get

        Set(ByVal value As Integer)
            If (Me._Local_WaybillID <> value) Then
                Me.SendPropertyChanging()
                Me._Local_WaybillID = value
                Me.SendPropertyChanged("Local_WaybillID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull:=False matches the NOT NULL column, but _Waybill_No starts as Nothing and this
    ''' setter accepts Nothing. A non-null value must be assigned before the record is inserted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Waybill_No", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)>
    Public Property Waybill_No() As String
        Get
            ' VarChar keeps text exactly as written, with no padding. A Waybill_No saved as "W1"
            ' reads back as "W1", and assigning "W1" again raises nothing, unlike the Char(n)
            ' columns further down.
            Return Me._Waybill_No
        End Get

        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive, so "abc" to "ABC" counts as a change.
            ' Nothing equals only Nothing, so replacing Nothing with a zero-length string also
            ' raises both events.
            If (String.Equals(Me._Waybill_No, value) = False) Then
                Me.SendPropertyChanging()
                Me._Waybill_No = value
                Me.SendPropertyChanged("Waybill_No")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallInt and Short share the range -32768 to 32767, so every Short value fits the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpt_Status", DbType:="SmallInt NOT NULL")>
    Public Property Shpt_Status() As Short
        Get
            Return Me._Shpt_Status
        End Get

        Set(ByVal value As Short)
            If (Me._Shpt_Status <> value) Then
                Me.SendPropertyChanging()
                Me._Shpt_Status = value
                Me.SendPropertyChanged("Shpt_Status")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(3) is fixed length: SQL Server pads shorter values with spaces, so "AB" comes back as
    ''' "AB " after a reload. The setter's ordinal comparison then sees "AB" as a different value.
    ''' Every Char(n) string column here behaves this way.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Origin_Entity", DbType:="Char(3)")>
    Public Property Origin_Entity() As String
        Get
            Return Me._Origin_Entity
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Origin_Entity, value) = False) Then
                Me.SendPropertyChanging()
                Me._Origin_Entity = value
                Me.SendPropertyChanged("Origin_Entity")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Dest_Entity has the same Char(3) type as Origin_Entity, so both pad in the same way. Before
    ''' a save, "AB" in one field and "AB " in the other differ under String.Equals. After a reload,
    ''' both read "AB " and compare equal.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Dest_Entity", DbType:="Char(3)")>
    Public Property Dest_Entity() As String
        Get
            Return Me._Dest_Entity
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Dest_Entity, value) = False) Then
                Me.SendPropertyChanging()
                Me._Dest_Entity = value
                Me.SendPropertyChanged("Dest_Entity")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Origin_Location and Dest_Location are Char(3), like the entity columns. Nothing in this
    ''' class relates a location to its entity, so each of the four is set and stored on its own.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Origin_Location", DbType:="Char(3)")>
    Public Property Origin_Location() As String
        Get
            Return Me._Origin_Location
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Origin_Location, value) = False) Then
                Me.SendPropertyChanging()
                Me._Origin_Location = value
                Me.SendPropertyChanged("Origin_Location")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Dest_Location", DbType:="Char(3)")>
    Public Property Dest_Location() As String
        Get
            Return Me._Dest_Location
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Dest_Location, value) = False) Then
                Me.SendPropertyChanging()
                Me._Dest_Location = value
                Me.SendPropertyChanged("Dest_Location")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable.Equals treats two Nothing values as equal and Nothing as unequal to any value,
    ''' including 0. Changing between 0 and Nothing raises both events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_ID", DbType:="Int")>
    Public Property Shpr_ID() As System.Nullable(Of Int32)
        Get
            Return Me._Shpr_ID
        End Get

        Set(ByVal value As System.Nullable(Of Int32))
            If (Me._Shpr_ID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_ID = value
                Me.SendPropertyChanged("Shpr_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable VarChar(50): Nothing is saved as NULL, and a zero-length string is saved as an
    ''' empty value. The two read back differently, so code that tests for a missing account number
    ''' has to check for both.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Acct_No", DbType:="VarChar(50)")>
    Public Property Shpr_Acct_No() As String
        Get
            Return Me._Shpr_Acct_No
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Acct_No, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Acct_No = value
                Me.SendPropertyChanged("Shpr_Acct_No")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This column is NVarChar(1024), while Rcpt_Ref_No allows only 50 characters. The shipper and
    ''' recipient reference-number columns do not share a length limit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Ref_No", DbType:="NVarChar(1024)")>
    Public Property Shpr_Ref_No() As String
        Get
            Return Me._Shpr_Ref_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Ref_No, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Ref_No = value
                Me.SendPropertyChanged("Shpr_Ref_No")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar keeps any Unicode text. The VarChar columns, such as the city, state and phone
    ''' fields, hold non-Unicode text. Characters outside the database code page can be altered when
    ''' saved there.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Name", DbType:="NVarChar(255)")>
    Public Property Shpr_Name() As String
        Get
            Return Me._Shpr_Name
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Name = value
                Me.SendPropertyChanged("Shpr_Name")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpr_Addr1 allows 255 characters, while Shpr_Addr2 and Shpr_Addr3 allow 100 each. Text that
    ''' fits the first address line can be too long when moved to the second or third.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Addr1", DbType:="NVarChar(255)")>
    Public Property Shpr_Addr1() As String
        Get
            Return Me._Shpr_Addr1
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Addr1, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Addr1 = value
                Me.SendPropertyChanged("Shpr_Addr1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Addr2", DbType:="NVarChar(100)")>
    Public Property Shpr_Addr2() As String
        Get
            Return Me._Shpr_Addr2
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Addr2, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Addr2 = value
                Me.SendPropertyChanged("Shpr_Addr2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Addr3", DbType:="NVarChar(100)")>
    Public Property Shpr_Addr3() As String
        Get
            Return Me._Shpr_Addr3
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Addr3, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Addr3 = value
                Me.SendPropertyChanged("Shpr_Addr3")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_City", DbType:="VarChar(100)")>
    Public Property Shpr_City() As String
        Get
            Return Me._Shpr_City
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_City, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_City = value
                Me.SendPropertyChanged("Shpr_City")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_State", DbType:="VarChar(100)")>
    Public Property Shpr_State() As String
        Get
            Return Me._Shpr_State
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_State, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_State = value
                Me.SendPropertyChanged("Shpr_State")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(2): a two-character value fills the column exactly and comes back unchanged. A
    ''' one-character value comes back with a trailing space.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Country", DbType:="Char(2)")>
    Public Property Shpr_Country() As String
        Get
            Return Me._Shpr_Country
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Country, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Country = value
                Me.SendPropertyChanged("Shpr_Country")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Zip is VarChar(30), wider than the 25-character phone, fax and mobile columns. It is held as
    ''' text, so a postal code such as "01234" keeps its leading zero exactly as assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Zip", DbType:="VarChar(30)")>
    Public Property Shpr_Zip() As String
        Get
            Return Me._Shpr_Zip
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Zip, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Zip = value
                Me.SendPropertyChanged("Shpr_Zip")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Phone, fax and mobile share VarChar(25). They are plain strings with no format rule here, so
    ''' "(01) 23" and "0123" are different values both to the setter and in the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Phone1", DbType:="VarChar(25)")>
    Public Property Shpr_Phone1() As String
        Get
            Return Me._Shpr_Phone1
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Phone1, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Phone1 = value
                Me.SendPropertyChanged("Shpr_Phone1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Fax", DbType:="VarChar(25)")>
    Public Property Shpr_Fax() As String
        Get
            Return Me._Shpr_Fax
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Fax, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Fax = value
                Me.SendPropertyChanged("Shpr_Fax")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpr_ContDept is NVarChar(255), as wide as the name column. Unlike the VarChar phone columns
    ''' beside it, it keeps any Unicode text.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_ContDept", DbType:="NVarChar(255)")>
    Public Property Shpr_ContDept() As String
        Get
            Return Me._Shpr_ContDept
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_ContDept, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_ContDept = value
                Me.SendPropertyChanged("Shpr_ContDept")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Mobile", DbType:="VarChar(25)")>
    Public Property Shpr_Mobile() As String
        Get
            Return Me._Shpr_Mobile
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Mobile, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Mobile = value
                Me.SendPropertyChanged("Shpr_Mobile")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpr_Email allows 50 characters, while Rcpt_Email and Thrd_Email allow 100. A 60-character
    ''' address therefore fits the recipient and third-party columns but exceeds the shipper
    ''' column's declared length.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Email", DbType:="VarChar(50)")>
    Public Property Shpr_Email() As String
        Get
            Return Me._Shpr_Email
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Email, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Email = value
                Me.SendPropertyChanged("Shpr_Email")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL backed by a plain Boolean, so a new record stores False unless set.
    ''' Thrd_IsResidential, by contrast, is nullable and can hold no answer.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_IsResidential", DbType:="Bit NOT NULL")>
    Public Property Shpr_IsResidential() As Boolean
        Get
            Return Me._Shpr_IsResidential
        End Get

        Set(ByVal value As Boolean)
            If (Me._Shpr_IsResidential <> value) Then
                Me.SendPropertyChanging()
                Me._Shpr_IsResidential = value
                Me.SendPropertyChanged("Shpr_IsResidential")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rcpt_ID behaves like Shpr_ID: a nullable Int stored as NULL until set, with Nothing and 0
    ''' treated as different values by both the setter and the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_ID", DbType:="Int")>
    Public Property Rcpt_ID() As System.Nullable(Of Int32)
        Get
            Return Me._Rcpt_ID
        End Get

        Set(ByVal value As System.Nullable(Of Int32))
            If (Me._Rcpt_ID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_ID = value
                Me.SendPropertyChanged("Rcpt_ID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Acct_No", DbType:="VarChar(50)")>
    Public Property Rcpt_Acct_No() As String
        Get
            Return Me._Rcpt_Acct_No
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Acct_No, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Acct_No = value
                Me.SendPropertyChanged("Rcpt_Acct_No")
            End If
        End Set
    End Property

    ''' <summary>
    ''' At 50 characters, this column is far narrower than the NVarChar(1024) Rcpt_Ref and Rcpt_Ref2
    ''' columns further down. Text that fits those columns can be too long for this one.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Ref_No", DbType:="NVarChar(50)")>
    Public Property Rcpt_Ref_No() As String
        Get
            Return Me._Rcpt_Ref_No
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Ref_No, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Ref_No = value
                Me.SendPropertyChanged("Rcpt_Ref_No")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rcpt_Name and Rcpt_Addr1 match the shipper columns at NVarChar(255), and Rcpt_Addr2 and
    ''' Rcpt_Addr3 match at NVarChar(100). The same shipper address can be copied to the recipient
    ''' columns line for line without exceeding a limit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Name", DbType:="NVarChar(255)")>
    Public Property Rcpt_Name() As String
        Get
            Return Me._Rcpt_Name
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Name = value
                Me.SendPropertyChanged("Rcpt_Name")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Addr1", DbType:="NVarChar(255)")>
    Public Property Rcpt_Addr1() As String
        Get
            Return Me._Rcpt_Addr1
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Addr1, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Addr1 = value
                Me.SendPropertyChanged("Rcpt_Addr1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Addr2", DbType:="NVarChar(100)")>
    Public Property Rcpt_Addr2() As String
        Get
            Return Me._Rcpt_Addr2
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Addr2, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Addr2 = value
                Me.SendPropertyChanged("Rcpt_Addr2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Addr3", DbType:="NVarChar(100)")>
    Public Property Rcpt_Addr3() As String
        Get
            Return Me._Rcpt_Addr3
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Addr3, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Addr3 = value
                Me.SendPropertyChanged("Rcpt_Addr3")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_City", DbType:="VarChar(100)")>
    Public Property Rcpt_City() As String
        Get
            Return Me._Rcpt_City
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_City, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_City = value
                Me.SendPropertyChanged("Rcpt_City")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_State", DbType:="VarChar(100)")>
    Public Property Rcpt_State() As String
        Get
            Return Me._Rcpt_State
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_State, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_State = value
                Me.SendPropertyChanged("Rcpt_State")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(2), like Shpr_Country. A one-letter code reads back with a trailing space after a
    ''' reload, and the setter's ordinal test then treats the unpadded letter as a change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Country", DbType:="Char(2)")>
    Public Property Rcpt_Country() As String
        Get
            Return Me._Rcpt_Country
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Country, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Country = value
                Me.SendPropertyChanged("Rcpt_Country")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Zip", DbType:="VarChar(30)")>
    Public Property Rcpt_Zip() As String
        Get
            Return Me._Rcpt_Zip
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Zip, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Zip = value
                Me.SendPropertyChanged("Rcpt_Zip")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Phone1", DbType:="VarChar(25)")>
    Public Property Rcpt_Phone1() As String
        Get
            Return Me._Rcpt_Phone1
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Phone1, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Phone1 = value
                Me.SendPropertyChanged("Rcpt_Phone1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Fax", DbType:="VarChar(25)")>
    Public Property Rcpt_Fax() As String
        Get
            Return Me._Rcpt_Fax
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Fax, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Fax = value
                Me.SendPropertyChanged("Rcpt_Fax")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_ContDept", DbType:="NVarChar(255)")>
    Public Property Rcpt_ContDept() As String
        Get
            Return Me._Rcpt_ContDept
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_ContDept, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_ContDept = value
                Me.SendPropertyChanged("Rcpt_ContDept")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Mobile", DbType:="VarChar(25)")>
    Public Property Rcpt_Mobile() As String
        Get
            Return Me._Rcpt_Mobile
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Mobile, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Mobile = value
                Me.SendPropertyChanged("Rcpt_Mobile")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Email", DbType:="VarChar(100)")>
    Public Property Rcpt_Email() As String
        Get
            Return Me._Rcpt_Email
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Email, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Email = value
                Me.SendPropertyChanged("Rcpt_Email")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL, like the shipper flag. A new record stores False, and there is no way to
    ''' record an unknown answer here, unlike Thrd_IsResidential.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_IsResidential", DbType:="Bit NOT NULL")>
    Public Property Rcpt_IsResidential() As Boolean
        Get
            Return Me._Rcpt_IsResidential
        End Get

        Set(ByVal value As Boolean)
            If (Me._Rcpt_IsResidential <> value) Then
                Me.SendPropertyChanging()
                Me._Rcpt_IsResidential = value
                Me.SendPropertyChanged("Rcpt_IsResidential")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Thrd_Acct_No and Thrd_Country sit apart from the other third-party columns, which follow
    ''' Pickup_Latest_Time. The class treats all Thrd_ columns as independent, and none of them
    ''' requires another to be set.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Acct_No", DbType:="VarChar(50)")>
    Public Property Thrd_Acct_No() As String
        Get
            Return Me._Thrd_Acct_No
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Acct_No, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Acct_No = value
                Me.SendPropertyChanged("Thrd_Acct_No")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Country", DbType:="Char(2)")>
    Public Property Thrd_Country() As String
        Get
            Return Me._Thrd_Country
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Country, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Country = value
                Me.SendPropertyChanged("Thrd_Country")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable NVarChar(50). Waybill_Ref2 has the same type, and the class stores the two without
    ''' relating them to each other or to Waybill_No.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Waybill_Ref", DbType:="NVarChar(50)")>
    Public Property Waybill_Ref() As String
        Get
            Return Me._Waybill_Ref
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Waybill_Ref, value) = False) Then
                Me.SendPropertyChanging()
                Me._Waybill_Ref = value
                Me.SendPropertyChanged("Waybill_Ref")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime keeps whole minutes and rounds the seconds, so 10:15:29 is stored as 10:15 and
    ''' 10:15:30 as 10:16. A value read back can therefore differ from the one assigned. Assigning
    ''' the unrounded original again then counts as a change and raises both events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Ship_Date", DbType:="SmallDateTime")>
    Public Property Ship_Date() As System.Nullable(Of Date)
        Get
            Return Me._Ship_Date
        End Get

        Set(ByVal value As System.Nullable(Of Date))
            ' Nullable(Of Date).Equals compares ticks and ignores Kind, so the same clock time
            ' marked Utc or Local counts as equal and raises nothing.
            If (Me._Ship_Date.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Ship_Date = value
                Me.SendPropertyChanged("Ship_Date")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Product_Group and Product_Type are both Char(3), so the padding rule applies to each. A
    ''' two-letter code assigned here reads back with one trailing space.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Product_Group", DbType:="Char(3)")>
    Public Property Product_Group() As String
        Get
            Return Me._Product_Group
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Product_Group, value) = False) Then
                Me.SendPropertyChanging()
                Me._Product_Group = value
                Me.SendPropertyChanged("Product_Group")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Product_Type", DbType:="Char(3)")>
    Public Property Product_Type() As String
        Get
            Return Me._Product_Type
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Product_Type, value) = False) Then
                Me.SendPropertyChanging()
                Me._Product_Type = value
                Me.SendPropertyChanged("Product_Type")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Services is free text up to 50 non-Unicode characters. This class defines no list format or
    ''' allowed values for it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Services", DbType:="VarChar(50)")>
    Public Property Services() As String
        Get
            Return Me._Services
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Services, value) = False) Then
                Me.SendPropertyChanging()
                Me._Services = value
                Me.SendPropertyChanged("Services")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(1000) keeps multi-line and non-Latin text as assigned. Because the setter's
    ''' comparison is ordinal, a change of case or an added trailing space alone counts as an edit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description_Of_Goods", DbType:="NVarChar(1000)")>
    Public Property Description_Of_Goods() As String
        Get
            Return Me._Description_Of_Goods
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Description_Of_Goods, value) = False) Then
                Me.SendPropertyChanging()
                Me._Description_Of_Goods = value
                Me.SendPropertyChanged("Description_Of_Goods")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Goods_OriginCountry is Char(2), the same shape as the shipper, recipient and third-party
    ''' country columns. Nothing here copies a value between them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Goods_OriginCountry", DbType:="Char(2)")>
    Public Property Goods_OriginCountry() As String
        Get
            Return Me._Goods_OriginCountry
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Goods_OriginCountry, value) = False) Then
                Me.SendPropertyChanging()
                Me._Goods_OriginCountry = value
                Me.SendPropertyChanged("Goods_OriginCountry")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real is single precision, about seven significant digits. For example, 123456.78 is held as
    ''' the nearest Single, 123456.78125, and displays as 123456.8, both here and in the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COD_Value", DbType:="Real")>
    Public Property COD_Value() As System.Nullable(Of Single)
        Get
            Return Me._COD_Value
        End Get

        Set(ByVal value As System.Nullable(Of Single))
            ' Nullable(Of Single).Equals uses Single.Equals, under which NaN equals NaN. Unlike
            ' Weight, assigning NaN a second time raises no events. Nothing is unequal to every
            ' value, 0 included.
            If (Me._COD_Value.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._COD_Value = value
                Me.SendPropertyChanged("COD_Value")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The currency is stored independently of COD_Value. A currency can be saved with no amount,
    ''' or an amount with no currency, and a two-letter code comes back padded to three characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COD_Currency", DbType:="Char(3)")>
    Public Property COD_Currency() As String
        Get
            Return Me._COD_Currency
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._COD_Currency, value) = False) Then
                Me.SendPropertyChanging()
                Me._COD_Currency = value
                Me.SendPropertyChanged("COD_Currency")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Customs_Value is a nullable Real like COD_Value, so the same NaN and Nothing rules apply. An
    ''' amount such as 19.99 is held as the nearest Single, 19.98999977, which still displays as
    ''' 19.99.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Customs_Value", DbType:="Real")>
    Public Property Customs_Value() As System.Nullable(Of Single)
        Get
            Return Me._Customs_Value
        End Get

        Set(ByVal value As System.Nullable(Of Single))
            If (Me._Customs_Value.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Customs_Value = value
                Me.SendPropertyChanged("Customs_Value")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Customs_Currency", DbType:="Char(3)")>
    Public Property Customs_Currency() As String
        Get
            Return Me._Customs_Currency
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Customs_Currency, value) = False) Then
                Me.SendPropertyChanging()
                Me._Customs_Currency = value
                Me.SendPropertyChanged("Customs_Currency")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Weight", DbType:="Real NOT NULL")>
    Public Property Weight() As Single
        Get
            Return Me._Weight
        End Get

        Set(ByVal value As Single)
            ' The <> operator treats NaN as unequal to everything, itself included, so assigning
            ' NaN raises both events on every assignment, even when the field already holds NaN.
            ' Zero and negative zero compare equal, so switching between them raises nothing.
            If (Me._Weight <> value) Then
                Me.SendPropertyChanging()
                Me._Weight = value
                Me.SendPropertyChanged("Weight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of Weight. Nothing in this class computes one from the other, so each
    ''' must be set on its own.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Chargeable_Weight", DbType:="Real NOT NULL")>
    Public Property Chargeable_Weight() As Single
        Get
            Return Me._Chargeable_Weight
        End Get

        Set(ByVal value As Single)
            If (Me._Chargeable_Weight <> value) Then
                Me.SendPropertyChanging()
                Me._Chargeable_Weight = value
                Me.SendPropertyChanged("Chargeable_Weight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Weight_Unit has the same rule as Waybill_No. It starts as Nothing and must be set before an
    ''' insert. Being Char(2), a one-character unit comes back padded with one space.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Weight_Unit", DbType:="Char(2) NOT NULL", CanBeNull:=False)>
    Public Property Weight_Unit() As String
        Get
            Return Me._Weight_Unit
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Weight_Unit, value) = False) Then
                Me.SendPropertyChanging()
                Me._Weight_Unit = value
                Me.SendPropertyChanged("Weight_Unit")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cube is NOT NULL and defaults to 0, while CubeUnit is a nullable VarChar(5). A cube value
    ''' can be saved with no unit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cube", DbType:="Real NOT NULL")>
    Public Property Cube() As Single
        Get
            Return Me._Cube
        End Get

        Set(ByVal value As Single)
            If (Me._Cube <> value) Then
                Me.SendPropertyChanging()
                Me._Cube = value
                Me.SendPropertyChanged("Cube")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(5) keeps a unit exactly as written, without the trailing-space padding that the
    ''' Char(2) Weight_Unit and Shpt_DimUnit columns add to shorter values.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CubeUnit", DbType:="VarChar(5)")>
    Public Property CubeUnit() As String
        Get
            Return Me._CubeUnit
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._CubeUnit, value) = False) Then
                Me.SendPropertyChanging()
                Me._CubeUnit = value
                Me.SendPropertyChanged("CubeUnit")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Length, width and height are separate nullable values, and any of them can be Nothing on its
    ''' own. Dimensions is a separate text column that this class does not keep in step with them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpt_DimL", DbType:="Real")>
    Public Property Shpt_DimL() As System.Nullable(Of Single)
        Get
            Return Me._Shpt_DimL
        End Get

        Set(ByVal value As System.Nullable(Of Single))
            If (Me._Shpt_DimL.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpt_DimL = value
                Me.SendPropertyChanged("Shpt_DimL")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpt_DimW", DbType:="Real")>
    Public Property Shpt_DimW() As System.Nullable(Of Single)
        Get
            Return Me._Shpt_DimW
        End Get

        Set(ByVal value As System.Nullable(Of Single))
            If (Me._Shpt_DimW.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpt_DimW = value
                Me.SendPropertyChanged("Shpt_DimW")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpt_DimH", DbType:="Real")>
    Public Property Shpt_DimH() As System.Nullable(Of Single)
        Get
            Return Me._Shpt_DimH
        End Get

        Set(ByVal value As System.Nullable(Of Single))
            If (Me._Shpt_DimH.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpt_DimH = value
                Me.SendPropertyChanged("Shpt_DimH")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpt_DimUnit is Char(2) and nullable, so unlike Weight_Unit it can stay Nothing through an
    ''' insert. A one-letter unit reads back with a trailing space.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpt_DimUnit", DbType:="Char(2)")>
    Public Property Shpt_DimUnit() As String
        Get
            Return Me._Shpt_DimUnit
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpt_DimUnit, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpt_DimUnit = value
                Me.SendPropertyChanged("Shpt_DimUnit")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing and 0 are distinct values here and are stored differently.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_No_of_Pieces", DbType:="Int")>
    Public Property No_of_Pieces() As System.Nullable(Of Integer)
        Get
            Return Me._No_of_Pieces
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable(Of Integer).Equals compares the numbers themselves, so assigning 3 over 3
            ' raises nothing. The setter accepts 0 and negative counts as readily as positive
            ' ones.
            If (Me._No_of_Pieces.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._No_of_Pieces = value
                Me.SendPropertyChanged("No_of_Pieces")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Comments allows 150 Unicode characters, far fewer than the 1000 of Description_Of_Goods. A
    ''' note that fits the description column can exceed this one.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments", DbType:="NVarChar(150)")>
    Public Property Comments() As String
        Get
            Return Me._Comments
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Comments, value) = False) Then
                Me.SendPropertyChanging()
                Me._Comments = value
                Me.SendPropertyChanged("Comments")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Payment_method is free text up to 50 characters. No set of allowed values is defined in this
    ''' class, so "Cash" and "cash" are different values to the setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Payment_method", DbType:="VarChar(50)")>
    Public Property Payment_method() As String
        Get
            Return Me._Payment_method
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Payment_method, value) = False) Then
                Me.SendPropertyChanging()
                Me._Payment_method = value
                Me.SendPropertyChanged("Payment_method")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Char) over a Char(1) column holds exactly one character or Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CMT", DbType:="Char(1)")>
    Public Property CMT() As System.Nullable(Of Char)
        Get
            Return Me._CMT
        End Get

        Set(ByVal value As System.Nullable(Of Char))
            ' Nullable(Of Char).Equals compares character codes, so "a"c and "A"c are different.
            ' Switching between them raises both events.
            If (Me._CMT.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._CMT = value
                Me.SendPropertyChanged("CMT")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The six Notify_ flags are independent Bit NOT NULL columns, each False on a new record.
    ''' Setting one never changes another.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notify_Shipper_Shipping", DbType:="Bit NOT NULL")>
    Public Property Notify_Shipper_Shipping() As Boolean
        Get
            Return Me._Notify_Shipper_Shipping
        End Get

        Set(ByVal value As Boolean)
            If (Me._Notify_Shipper_Shipping <> value) Then
                Me.SendPropertyChanging()
                Me._Notify_Shipper_Shipping = value
                Me.SendPropertyChanged("Notify_Shipper_Shipping")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notify_Shipper_Delivery", DbType:="Bit NOT NULL")>
    Public Property Notify_Shipper_Delivery() As Boolean
        Get
            Return Me._Notify_Shipper_Delivery
        End Get

        Set(ByVal value As Boolean)
            If (Me._Notify_Shipper_Delivery <> value) Then
                Me.SendPropertyChanging()
                Me._Notify_Shipper_Delivery = value
                Me.SendPropertyChanged("Notify_Shipper_Delivery")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notify_Receiver_Shipping", DbType:="Bit NOT NULL")>
    Public Property Notify_Receiver_Shipping() As Boolean
        Get
            Return Me._Notify_Receiver_Shipping
        End Get

        Set(ByVal value As Boolean)
            If (Me._Notify_Receiver_Shipping <> value) Then
                Me.SendPropertyChanging()
                Me._Notify_Receiver_Shipping = value
                Me.SendPropertyChanged("Notify_Receiver_Shipping")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notify_Receiver_Delivery", DbType:="Bit NOT NULL")>
    Public Property Notify_Receiver_Delivery() As Boolean
        Get
            Return Me._Notify_Receiver_Delivery
        End Get

        Set(ByVal value As Boolean)
            If (Me._Notify_Receiver_Delivery <> value) Then
                Me.SendPropertyChanging()
                Me._Notify_Receiver_Delivery = value
                Me.SendPropertyChanged("Notify_Receiver_Delivery")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Notify_Other_Shipper and Notify_Other_Delivery are independent of Notify_Other_Email. The
    ''' class requires no particular address when either flag is True, and it stores the flags
    ''' whatever the email holds.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notify_Other_Shipper", DbType:="Bit NOT NULL")>
    Public Property Notify_Other_Shipper() As Boolean
        Get
            Return Me._Notify_Other_Shipper
        End Get

        Set(ByVal value As Boolean)
            If (Me._Notify_Other_Shipper <> value) Then
                Me.SendPropertyChanging()
                Me._Notify_Other_Shipper = value
                Me.SendPropertyChanged("Notify_Other_Shipper")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notify_Other_Delivery", DbType:="Bit NOT NULL")>
    Public Property Notify_Other_Delivery() As Boolean
        Get
            Return Me._Notify_Other_Delivery
        End Get

        Set(ByVal value As Boolean)
            If (Me._Notify_Other_Delivery <> value) Then
                Me.SendPropertyChanging()
                Me._Notify_Other_Delivery = value
                Me.SendPropertyChanged("Notify_Other_Delivery")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Notify_Other_Email is NOT NULL whatever the two Notify_Other flags say. The field starts as
    ''' Nothing, so it must be assigned before an insert even when no other party is notified.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Notify_Other_Email", DbType:="VarChar(100) NOT NULL", CanBeNull:=False)>
    Public Property Notify_Other_Email() As String
        Get
            Return Me._Notify_Other_Email
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Notify_Other_Email, value) = False) Then
                Me.SendPropertyChanging()
                Me._Notify_Other_Email = value
                Me.SendPropertyChanged("Notify_Other_Email")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real NOT NULL: the price is 0 until assigned, and it carries the same seven-digit precision
    ''' as the other Real columns.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Total_Price", DbType:="Real NOT NULL")>
    Public Property Total_Price() As Single
        Get
            Return Me._Total_Price
        End Get

        Set(ByVal value As Single)
            ' The comparison is between exact Single values. Two prices that print the same at two
            ' decimals but differ in the last bit of the Single still count as a change.
            If (Me._Total_Price <> value) Then
                Me.SendPropertyChanging()
                Me._Total_Price = value
                Me.SendPropertyChanged("Total_Price")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Price_Currency is nullable Char(3), while Total_Price is NOT NULL. A price of 0 can be saved
    ''' with no currency at all.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Price_Currency", DbType:="Char(3)")>
    Public Property Price_Currency() As String
        Get
            Return Me._Price_Currency
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Price_Currency, value) = False) Then
                Me.SendPropertyChanging()
                Me._Price_Currency = value
                Me.SendPropertyChanged("Price_Currency")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Manifest_ID and Pickup_ID are plain nullable ints. No association is declared in this class,
    ''' so setting one loads no related object, and nothing here checks that the referenced row
    ''' exists.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Manifest_ID", DbType:="Int")>
    Public Property Manifest_ID() As System.Nullable(Of Integer)
        Get
            Return Me._Manifest_ID
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._Manifest_ID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Manifest_ID = value
                Me.SendPropertyChanged("Manifest_ID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Pickup_ID", DbType:="Int")>
    Public Property Pickup_ID() As System.Nullable(Of Integer)
        Get
            Return Me._Pickup_ID
        End Get

        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._Pickup_ID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Pickup_ID = value
                Me.SendPropertyChanged("Pickup_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Hist_ columns are ordinary writable columns. Nothing in this class updates
    ''' Hist_CurrentStatus when Shpt_Status changes, or the reverse.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Hist_CurrentStatus", DbType:="VarChar(50)")>
    Public Property Hist_CurrentStatus() As String
        Get
            Return Me._Hist_CurrentStatus
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Hist_CurrentStatus, value) = False) Then
                Me.SendPropertyChanging()
                Me._Hist_CurrentStatus = value
                Me.SendPropertyChanged("Hist_CurrentStatus")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime, like Ship_Date, so a delivery time keeps minutes but not seconds once saved
    ''' and reloaded.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Hist_DeliveredDateTime", DbType:="SmallDateTime")>
    Public Property Hist_DeliveredDateTime() As System.Nullable(Of Date)
        Get
            Return Me._Hist_DeliveredDateTime
        End Get

        Set(ByVal value As System.Nullable(Of Date))
            If (Me._Hist_DeliveredDateTime.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Hist_DeliveredDateTime = value
                Me.SendPropertyChanged("Hist_DeliveredDateTime")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Hist_DeliveredTo", DbType:="VarChar(100)")>
    Public Property Hist_DeliveredTo() As String
        Get
            Return Me._Hist_DeliveredTo
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Hist_DeliveredTo, value) = False) Then
                Me.SendPropertyChanging()
                Me._Hist_DeliveredTo = value
                Me.SendPropertyChanged("Hist_DeliveredTo")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedBy", DbType:="VarChar(50)")>
    Public Property ModifiedBy() As String
        Get
            Return Me._ModifiedBy
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._ModifiedBy, value) = False) Then
                Me.SendPropertyChanging()
                Me._ModifiedBy = value
                Me.SendPropertyChanged("ModifiedBy")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ModifiedDate and ModifiedBy are plain columns. No setter in this class updates them when
    ''' other properties change, so the caller must set them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", DbType:="SmallDateTime")>
    Public Property ModifiedDate() As System.Nullable(Of Date)
        Get
            Return Me._ModifiedDate
        End Get

        Set(ByVal value As System.Nullable(Of Date))
            If (Me._ModifiedDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CreatedBy is nullable and nothing here fills it. LINQ to SQL's INSERT lists each mapped
    ''' column not marked IsDbGenerated, so it sends NULL for CreatedBy rather than letting a column
    ''' default apply.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedBy", DbType:="VarChar(50)")>
    Public Property CreatedBy() As String
        Get
            Return Me._CreatedBy
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._CreatedBy, value) = False) Then
                Me.SendPropertyChanging()
                Me._CreatedBy = value
                Me.SendPropertyChanged("CreatedBy")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TS is SmallDateTime NOT NULL, but its field starts at the default Date, which lies far below
    ''' the smallest SmallDateTime. It must be given an in-range date before an insert, or the save
    ''' is rejected.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TS", DbType:="SmallDateTime NOT NULL")>
    Public Property TS() As Date
        Get
            ' TS has no IsVersion setting, so LINQ to SQL does not use it as a row version. With
            ' no column marked that way and UpdateCheck left at its default, an UPDATE checks the
            ' original values of the mapped columns instead.
            Return Me._TS
        End Get

        Set(ByVal value As Date)
            If (Me._TS <> value) Then
                Me.SendPropertyChanging()
                Me._TS = value
                Me.SendPropertyChanged("TS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pickup_Ready_Time and Pickup_Latest_Time are independent columns. Nothing here keeps the
    ''' ready time at or before the latest time, and both lose their seconds when saved.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Pickup_Ready_Time", DbType:="SmallDateTime")>
    Public Property Pickup_Ready_Time() As System.Nullable(Of Date)
        Get
            Return Me._Pickup_Ready_Time
        End Get

        Set(ByVal value As System.Nullable(Of Date))
            ' Date covers a far wider range than SmallDateTime. The setter accepts any Date, such
            ' as one in the year 1800, that lies outside what the column can hold.
            If (Me._Pickup_Ready_Time.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Pickup_Ready_Time = value
                Me.SendPropertyChanged("Pickup_Ready_Time")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Pickup_Latest_Time", DbType:="SmallDateTime")>
    Public Property Pickup_Latest_Time() As System.Nullable(Of Date)
        Get
            Return Me._Pickup_Latest_Time
        End Get

        Set(ByVal value As System.Nullable(Of Date))
            If (Me._Pickup_Latest_Time.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Pickup_Latest_Time = value
                Me.SendPropertyChanged("Pickup_Latest_Time")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Thrd_Name is NVarChar(255), like the other name columns. All three third-party address lines
    ''' are NVarChar(100), so Thrd_Addr1 is narrower than Shpr_Addr1 and Rcpt_Addr1.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Name", DbType:="NVarChar(255)")>
    Public Property Thrd_Name() As String
        Get
            Return Me._Thrd_Name
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Name = value
                Me.SendPropertyChanged("Thrd_Name")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Ref", DbType:="NVarChar(50)")>
    Public Property Thrd_Ref() As String
        Get
            Return Me._Thrd_Ref
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Ref, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Ref = value
                Me.SendPropertyChanged("Thrd_Ref")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Addr1", DbType:="NVarChar(100)")>
    Public Property Thrd_Addr1() As String
        Get
            Return Me._Thrd_Addr1
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Addr1, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Addr1 = value
                Me.SendPropertyChanged("Thrd_Addr1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Addr2", DbType:="NVarChar(100)")>
    Public Property Thrd_Addr2() As String
        Get
            Return Me._Thrd_Addr2
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Addr2, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Addr2 = value
                Me.SendPropertyChanged("Thrd_Addr2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Addr3", DbType:="NVarChar(100)")>
    Public Property Thrd_Addr3() As String
        Get
            Return Me._Thrd_Addr3
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Addr3, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Addr3 = value
                Me.SendPropertyChanged("Thrd_Addr3")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_City", DbType:="VarChar(100)")>
    Public Property Thrd_City() As String
        Get
            Return Me._Thrd_City
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_City, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_City = value
                Me.SendPropertyChanged("Thrd_City")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_State", DbType:="VarChar(100)")>
    Public Property Thrd_State() As String
        Get
            Return Me._Thrd_State
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_State, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_State = value
                Me.SendPropertyChanged("Thrd_State")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Zip", DbType:="VarChar(30)")>
    Public Property Thrd_Zip() As String
        Get
            Return Me._Thrd_Zip
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Zip, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Zip = value
                Me.SendPropertyChanged("Thrd_Zip")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Phone", DbType:="VarChar(25)")>
    Public Property Thrd_Phone() As String
        Get
            Return Me._Thrd_Phone
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Phone, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Phone = value
                Me.SendPropertyChanged("Thrd_Phone")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Fax", DbType:="VarChar(25)")>
    Public Property Thrd_Fax() As String
        Get
            Return Me._Thrd_Fax
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Fax, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Fax = value
                Me.SendPropertyChanged("Thrd_Fax")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Thrd_Contact is VarChar(50), non-Unicode and narrower than the NVarChar(255) ContDept
    ''' columns used for shipper and recipient.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Contact", DbType:="VarChar(50)")>
    Public Property Thrd_Contact() As String
        Get
            Return Me._Thrd_Contact
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Contact, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Contact = value
                Me.SendPropertyChanged("Thrd_Contact")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Mobile", DbType:="VarChar(25)")>
    Public Property Thrd_Mobile() As String
        Get
            Return Me._Thrd_Mobile
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Mobile, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Mobile = value
                Me.SendPropertyChanged("Thrd_Mobile")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Email", DbType:="VarChar(100)")>
    Public Property Thrd_Email() As String
        Get
            Return Me._Thrd_Email
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Email, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Email = value
                Me.SendPropertyChanged("Thrd_Email")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit with a nullable Boolean: three states, True, False or Nothing. Nothing is stored as
    ''' NULL, not as False.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_IsResidential", DbType:="Bit")>
    Public Property Thrd_IsResidential() As System.Nullable(Of Boolean)
        Get
            Return Me._Thrd_IsResidential
        End Get

        Set(ByVal value As System.Nullable(Of Boolean))
            If (Me._Thrd_IsResidential.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_IsResidential = value
                Me.SendPropertyChanged("Thrd_IsResidential")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Thrd_Entity is Char(3), like Origin_Entity and Dest_Entity, and pads shorter codes in the
    ''' same way after a reload.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Thrd_Entity", DbType:="Char(3)")>
    Public Property Thrd_Entity() As String
        Get
            Return Me._Thrd_Entity
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Entity, value) = False) Then
                Me.SendPropertyChanging()
                Me._Thrd_Entity = value
                Me.SendPropertyChanged("Thrd_Entity")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SourceID and Scheme are SmallInt NOT NULL with 0 as their only starting value. The class
    ''' attaches no meaning to either and accepts any Short.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SourceID", DbType:="SmallInt NOT NULL")>
    Public Property SourceID() As Short
        Get
            Return Me._SourceID
        End Get

        Set(ByVal value As Short)
            If (Me._SourceID <> value) Then
                Me.SendPropertyChanging()
                Me._SourceID = value
                Me.SendPropertyChanged("SourceID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Scheme", DbType:="SmallInt NOT NULL")>
    Public Property Scheme() As Short
        Get
            Return Me._Scheme
        End Get

        Set(ByVal value As Short)
            If (Me._Scheme <> value) Then
                Me.SendPropertyChanging()
                Me._Scheme = value
                Me.SendPropertyChanged("Scheme")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpr_SentBy is NVarChar(255) and independent of Shpr_Name. Setting one never fills or
    ''' changes the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_SentBy", DbType:="NVarChar(255)")>
    Public Property Shpr_SentBy() As String
        Get
            Return Me._Shpr_SentBy
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_SentBy, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_SentBy = value
                Me.SendPropertyChanged("Shpr_SentBy")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ForeignHAWBNumber is nullable VarChar(50), stored separately from Waybill_No. Nothing in
    ''' this class relates the two or checks either for uniqueness.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ForeignHAWBNumber", DbType:="VarChar(50)")>
    Public Property ForeignHAWBNumber() As String
        Get
            Return Me._ForeignHAWBNumber
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._ForeignHAWBNumber, value) = False) Then
                Me.SendPropertyChanging()
                Me._ForeignHAWBNumber = value
                Me.SendPropertyChanged("ForeignHAWBNumber")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ExeVersion is nullable VarChar(20). Nothing in this class fills it, so it is NULL unless the
    ''' caller assigns it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExeVersion", DbType:="VarChar(20)")>
    Public Property ExeVersion() As String
        Get
            Return Me._ExeVersion
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._ExeVersion, value) = False) Then
                Me.SendPropertyChanging()
                Me._ExeVersion = value
                Me.SendPropertyChanged("ExeVersion")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpr_Ref and Shpr_Ref2 are NVarChar(1024), the same width as Shpr_Ref_No. All three are
    ''' stored independently and are never copied between each other here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Ref", DbType:="NVarChar(1024)")>
    Public Property Shpr_Ref() As String
        Get
            Return Me._Shpr_Ref
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Ref, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Ref = value
                Me.SendPropertyChanged("Shpr_Ref")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Shpr_Ref2", DbType:="NVarChar(1024)")>
    Public Property Shpr_Ref2() As String
        Get
            Return Me._Shpr_Ref2
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Ref2, value) = False) Then
                Me.SendPropertyChanging()
                Me._Shpr_Ref2 = value
                Me.SendPropertyChanged("Shpr_Ref2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rcpt_Ref and Rcpt_Ref2 are NVarChar(1024), while Rcpt_Ref_No is only 50. The recipient
    ''' reference columns therefore do not share one width the way the shipper ones do.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Ref", DbType:="NVarChar(1024)")>
    Public Property Rcpt_Ref() As String
        Get
            Return Me._Rcpt_Ref
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Ref, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Ref = value
                Me.SendPropertyChanged("Rcpt_Ref")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rcpt_Ref2", DbType:="NVarChar(1024)")>
    Public Property Rcpt_Ref2() As String
        Get
            Return Me._Rcpt_Ref2
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Ref2, value) = False) Then
                Me.SendPropertyChanging()
                Me._Rcpt_Ref2 = value
                Me.SendPropertyChanged("Rcpt_Ref2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(MAX) has no practical length limit, unlike every other string column in this record.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Dimensions", DbType:="VarChar(MAX)")>
    Public Property Dimensions() As String
        Get
            Return Me._Dimensions
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Dimensions, value) = False) Then
                Me.SendPropertyChanging()
                Me._Dimensions = value
                Me.SendPropertyChanged("Dimensions")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing and a Guid value are distinct. Nullable.Equals raises events when changing between
    ''' them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CollectionGUID", DbType:="UniqueIdentifier")>
    Public Property CollectionGUID() As System.Nullable(Of Guid)
        Get
            Return Me._CollectionGUID
        End Get

        Set(ByVal value As System.Nullable(Of Guid))
            If (Me._CollectionGUID.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._CollectionGUID = value
                Me.SendPropertyChanged("CollectionGUID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Three states, as with Thrd_IsResidential. Nothing is stored as NULL and is not read as False
    ''' by this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SendCommercialInvoice", DbType:="Bit")>
    Public Property SendCommercialInvoice() As System.Nullable(Of Boolean)
        Get
            Return Me._SendCommercialInvoice
        End Get

        Set(ByVal value As System.Nullable(Of Boolean))
            If (Me._SendCommercialInvoice.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._SendCommercialInvoice = value
                Me.SendPropertyChanged("SendCommercialInvoice")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SRN_No is nullable VarChar(50) text with no format rule in this class. Nothing and an empty
    ''' string are stored differently.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SRN_No", DbType:="VarChar(50)")>
    Public Property SRN_No() As String
        Get
            Return Me._SRN_No
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._SRN_No, value) = False) Then
                Me.SendPropertyChanging()
                Me._SRN_No = value
                Me.SendPropertyChanged("SRN_No")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Waybill_Ref2", DbType:="NVarChar(50)")>
    Public Property Waybill_Ref2() As String
        Get
            Return Me._Waybill_Ref2
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Waybill_Ref2, value) = False) Then
                Me.SendPropertyChanging()
                Me._Waybill_Ref2 = value
                Me.SendPropertyChanged("Waybill_Ref2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Insurance_Value is a nullable Real, independent of Insurance_Cur, and follows the same NaN
    ''' and Nothing comparison rules as COD_Value.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Insurance_Value", DbType:="Real")>
    Public Property Insurance_Value() As System.Nullable(Of Single)
        Get
            Return Me._Insurance_Value
        End Get

        Set(ByVal value As System.Nullable(Of Single))
            If (Me._Insurance_Value.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Insurance_Value = value
                Me.SendPropertyChanged("Insurance_Value")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Insurance_Cur is VarChar(3), unlike the Char(3) currency columns. A shorter code comes back
    ''' as written, without trailing spaces.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Insurance_Cur", DbType:="VarChar(3)")>
    Public Property Insurance_Cur() As String
        Get
            Return Me._Insurance_Cur
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._Insurance_Cur, value) = False) Then
                Me.SendPropertyChanging()
                Me._Insurance_Cur = value
                Me.SendPropertyChanged("Insurance_Cur")
            End If
        End Set
    End Property

    ''' <summary>
    ''' AdditionalProperties is held as one NVarChar(2048) string. This class does not parse or
    ''' check its contents, so any structure inside it is up to the code that reads and writes it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AdditionalProperties", DbType:="NVarChar(2048)")>
    Public Property AdditionalProperties() As String
        Get
            Return Me._AdditionalProperties
        End Get

        Set(ByVal value As String)
            If (String.Equals(Me._AdditionalProperties, value) = False) Then
                Me.SendPropertyChanging()
                Me._AdditionalProperties = value
                Me.SendPropertyChanged("AdditionalProperties")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The NULL in DbType only states that the column accepts null. CanBeNull keeps its default, so
    ''' Nothing is stored as NULL.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Waybill_Type", DbType:="VarChar(50) NULL")>
    Public Property Waybill_Type() As String
        Get
            Return Me._Waybill_Type
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Waybill_Type, value) = False) Then
                Me.SendPropertyChanging()
                Me._Waybill_Type = value
                Me.SendPropertyChanged("Waybill_Type")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Every PropertyChanging is raised with one shared args object whose PropertyName is empty.
    ''' Handlers therefore cannot tell which property is about to change. They learn the name only
    ''' from the PropertyChanged that follows the write.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Both Send methods are Overridable. Without an override, each setter that finds a difference
    ''' raises PropertyChanging once and then PropertyChanged once, in that order, with the field
    ''' written between the two.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One instance is reused for every PropertyChanging raised by every record, so a setter call
    ''' allocates nothing for this event. It carries no per-call state.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Runs before the field is written, so a handler that reads the property during the event
    ''' still sees the old value. LINQ to SQL's change tracking relies on this notice to capture the
    ''' original before it is overwritten. Handlers run synchronously on the thread doing the
    ''' assignment, before the setter continues.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' Same shape as the check in SendPropertyChanged. Here the args are shared, so the check
        ' saves only the call.
        If ((Me.PropertyChangingEvent Is Nothing) _
                 = False) Then
            ' Sender is Me, so a handler attached to many records tells them apart by the sender
            ' argument. The args object is the same for every record and every property.
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Raised after the field is written, so handlers read the new value. Each setter passes its
    ''' name as a string literal. Renaming a property without changing that literal leaves listeners
    ''' receiving the old name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' PropertyChangedEvent is the hidden delegate field Visual Basic creates for the event,
        ' and it is Nothing while no handler is attached. RaiseEvent already skips a Nothing
        ' delegate, so this check only avoids allocating PropertyChangedEventArgs when nobody
        ' listens.
        If ((Me.PropertyChangedEvent Is Nothing) _
                 = False) Then
            ' A new args object per call, because each one carries the property name.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If

    End Sub

End Class

End Namespace
