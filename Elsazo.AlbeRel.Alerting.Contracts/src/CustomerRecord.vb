' Maps one row of the dbo.AE_Customers table to an object for LINQ to SQL, and marks the same
' members for WCF data-contract serialization. Each column lives in a private field, named by the
' Column attribute's Storage setting, and a public property exposes it. Every setter compares the
' incoming value with the stored one. Only on a real change does it raise PropertyChanging, write
' the field, then raise PropertyChanged with the property's name; an equal value raises nothing.
' The constructor and the OnDeserializing callback both go through Initialize, because
' data-contract deserialization creates the object without running the constructor.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports System.Runtime.Serialization

''' <summary>
''' The Table attribute binds the class to dbo.AE_Customers, and DataContract limits serialization
''' to members carrying DataMember. The DataMember Order values run from 1 to 46 without gaps and
''' fix the element order on the wire, so renumbering them or inserting a member in the middle
''' changes the contract that existing clients read. LINQ to SQL listens to INotifyPropertyChanging
''' to learn that a tracked entity is about to change; INotifyPropertyChanged serves bindings and
''' other listeners.
''' </summary>
<Table(Name:="dbo.AE_Customers")> _
<DataContract()> _
Public Class CustomerRecord
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging event,
    ''' so no arguments are allocated for that event on a set. As a result, listeners cannot tell
    ''' from the arguments which property is about to change, only that one is.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Runs Initialize on ordinary construction; OnDeserializing calls it too, so setup placed
    ''' there applies to instances created either way.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub





    ''' <summary>
    ''' Value-type fields start at their defaults (0, False, DateTime.MinValue) and string fields
    ''' start as Nothing until a setter runs or LINQ to SQL loads a row into them.
    ''' </summary>
    Private _CustomerID As Integer
    ' _CustomerID And _ProductGroup together form the Primary Key

    Private _ProductGroup As String
    ' _CustomerID And _ProductGroup together form the Primary Key

    Private _Entity As String

    Private _Number As String

    Private _Reference As String

    Private _Name As String

    Private _CountryCode As String

    Private _City As String

    Private _State As String

    Private _PostCode As String

    Private _AddressLine1 As String

    Private _AddressLine2 As String

    Private _AddressLine3 As String

    Private _PersonName As String

    Private _Phone As String

    Private _TeamID As Integer

    Private _CreditStatus As String

    Private _CustomerType As String

    Private _CustomerCurrency As String

    Private _LossReason As String

    Private _AllowInboundCC As Boolean

    Private _AllowOutboundCC As Boolean

    Private _Allow3rdParty As Boolean

    Private _AllowFOC As Boolean

    Private _Wholesale As Boolean

    Private _AccountType As Integer

    Private _RequireShipperDetails As Boolean

    Private _TaxOption As Boolean

    Private _TaxRate As Single

    Private _Currency As String

    Private _ARAccount As String

    Private _ARCurrency As String

    Private _InvoicingFrequency As Int16

    ''' <summary>
    ''' Both Date fields start as DateTime.MinValue, which lies outside the range a SmallDateTime
    ''' column can hold, so inserting a record without setting LastModified and TS fails when the
    ''' value is converted for the database.
    ''' </summary>
    Private _LastModified As Date

    Private _TS As Date

    Private _DefaultProductType As String

    Private _Deleted As Boolean

    Private _OfficeClosingTime As String

    Private _Blocked As Boolean

    Private _BlockUpdateReason As String

    Private _RequiredShipperReference As Boolean

    Private _AllowInboundCCWeight As Single

    Private _Email As String

    Private _Mobile As String

    Private _AllowInboundCCWeightUnit As String

    ''' <summary>
    ''' The only nullable field: Nothing here corresponds to NULL in the column, whereas the other
    ''' Single fields map to NOT NULL columns and read 0 when never set.
    ''' </summary>
    Private _VolumetricFactor As System.Nullable(Of Single)


    ''' <summary>
    ''' Declaring the event creates the hidden PropertyChangingEvent delegate field that
    ''' SendPropertyChanging tests; that field stays Nothing until a handler is attached.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging


    ''' <summary>
    ''' Likewise backs the hidden PropertyChangedEvent field that SendPropertyChanged checks before
    ''' raising.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Storage names the field that LINQ to SQL reads and writes directly when loading a row, so
    ''' materializing a record bypasses this setter and raises no events. CustomerID is one half of
    ''' the composite primary key, and LINQ to SQL does not let identity members of a tracked entity
    ''' change, so assign it before the record is attached or inserted.
    ''' </summary>
    <Column(Storage:="_CustomerID", DbType:="Int NOT NULL", IsPrimaryKey:=True), DataMember(Order:=1)> _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set(ByVal value As Integer)
            ' Integers compare by value, so assigning the number already held is a no-op and
            ' raises neither event.
            If ((Me._CustomerID = value) = False) Then
                ' The order matters: PropertyChanging must fire while the field still holds the
                ' old value, because a change tracker takes its snapshot of original state at that
                ' moment. PropertyChanged fires after the write, so listeners that read the
                ' property see the new value.
                Me.SendPropertyChanging()
                Me._CustomerID = value
                Me.SendPropertyChanged("CustomerID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ProductGroup completes the key: two rows may share CustomerID 42 as long as their
    ''' ProductGroup values differ. Char(3) is fixed width, so SQL Server pads a shorter value with
    ''' spaces; saving "AB" and reloading gives back "AB ", which String.Equals then treats as
    ''' different from "AB".
    ''' </summary>
    <Column(Storage:="_ProductGroup", DbType:="Char(3) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True), DataMember(Order:=2)> _
    Public Property ProductGroup() As String
        Get
            Return Me._ProductGroup
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals is an ordinal, case-sensitive comparison that accepts
            ' Nothing on either side. Unlike the VB = operator, it treats Nothing and an empty
            ' string as different, so changing Nothing to "" raises both events, and so does
            ' changing "abc" to "ABC".
            If (String.Equals(Me._ProductGroup, value) = False) Then
                Me.SendPropertyChanging()
                Me._ProductGroup = value
                Me.SendPropertyChanged("ProductGroup")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull:=False together with NOT NULL means the column takes no NULL, yet the field starts
    ''' as Nothing. Entity, like the other non-nullable string columns, therefore has to be set
    ''' before the record is inserted.
    ''' </summary>
    <Column(Storage:="_Entity", DbType:="Char(3) NOT NULL", CanBeNull:=False), DataMember(Order:=3)> _
    Public Property Entity() As String
        Get
            Return Me._Entity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Entity, value) = False) Then
                Me.SendPropertyChanging()
                Me._Entity = value
                Me.SendPropertyChanged("Entity")
            End If
        End Set
    End Property

    <Column(Storage:="_Number", DbType:="VarChar(50) NOT NULL", CanBeNull:=False), DataMember(Order:=4)> _
    Public Property Number() As String
        Get
            Return Me._Number
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Number, value) = False) Then
                Me.SendPropertyChanging()
                Me._Number = value
                Me.SendPropertyChanged("Number")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Columns without NOT NULL accept Nothing. The VarChar length is a database limit that no
    ''' setter checks, so a 21-character Reference passes through this property unchanged.
    ''' </summary>
    <Column(Storage:="_Reference", DbType:="VarChar(20)"), DataMember(Order:=5)> _
    Public Property Reference() As String
        Get
            Return Me._Reference
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Reference, value) = False) Then
                Me.SendPropertyChanging()
                Me._Reference = value
                Me.SendPropertyChanged("Reference")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar columns such as Name store Unicode text. The VarChar columns use a single-byte code
    ''' page in the database, so characters outside it may not survive a round trip, even though the
    ''' String property accepts them.
    ''' </summary>
    <Column(Storage:="_Name", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False), DataMember(Order:=6)> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Name, value) = False) Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property

    <Column(Storage:="_CountryCode", DbType:="VarChar(30) NOT NULL", CanBeNull:=False), DataMember(Order:=7)> _
    Public Property CountryCode() As String
        Get
            Return Me._CountryCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CountryCode, value) = False) Then
                Me.SendPropertyChanging()
                Me._CountryCode = value
                Me.SendPropertyChanged("CountryCode")
            End If
        End Set
    End Property

    <Column(Storage:="_City", DbType:="VarChar(255)"), DataMember(Order:=8)> _
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._City, value) = False) Then
                Me.SendPropertyChanging()
                Me._City = value
                Me.SendPropertyChanged("City")
            End If
        End Set
    End Property

    <Column(Storage:="_State", DbType:="VarChar(30)"), DataMember(Order:=9)> _
    Public Property State() As String
        Get
            Return Me._State
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._State, value) = False) Then
                Me.SendPropertyChanging()
                Me._State = value
                Me.SendPropertyChanged("State")
            End If
        End Set
    End Property

    <Column(Storage:="_PostCode", DbType:="VarChar(40)"), DataMember(Order:=10)> _
    Public Property PostCode() As String
        Get
            Return Me._PostCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PostCode, value) = False) Then
                Me.SendPropertyChanging()
                Me._PostCode = value
                Me.SendPropertyChanged("PostCode")
            End If
        End Set
    End Property

    <Column(Storage:="_AddressLine1", DbType:="NVarChar(512)"), DataMember(Order:=11)> _
    Public Property AddressLine1() As String
        Get
            Return Me._AddressLine1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._AddressLine1, value) = False) Then
                Me.SendPropertyChanging()
                Me._AddressLine1 = value
                Me.SendPropertyChanged("AddressLine1")
            End If
        End Set
    End Property

    <Column(Storage:="_AddressLine2", DbType:="NVarChar(512)"), DataMember(Order:=12)> _
    Public Property AddressLine2() As String
        Get
            Return Me._AddressLine2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._AddressLine2, value) = False) Then
                Me.SendPropertyChanging()
                Me._AddressLine2 = value
                Me.SendPropertyChanged("AddressLine2")
            End If
        End Set
    End Property

    <Column(Storage:="_AddressLine3", DbType:="NVarChar(512)"), DataMember(Order:=13)> _
    Public Property AddressLine3() As String
        Get
            Return Me._AddressLine3
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._AddressLine3, value) = False) Then
                Me.SendPropertyChanging()
                Me._AddressLine3 = value
                Me.SendPropertyChanged("AddressLine3")
            End If
        End Set
    End Property

    <Column(Storage:="_PersonName", DbType:="NVarChar(255)"), DataMember(Order:=14)> _
    Public Property PersonName() As String
        Get
            Return Me._PersonName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PersonName, value) = False) Then
                Me.SendPropertyChanging()
                Me._PersonName = value
                Me.SendPropertyChanged("PersonName")
            End If
        End Set
    End Property

    <Column(Storage:="_Phone", DbType:="VarChar(50)"), DataMember(Order:=15)> _
    Public Property Phone() As String
        Get
            Return Me._Phone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Phone, value) = False) Then
                Me.SendPropertyChanging()
                Me._Phone = value
                Me.SendPropertyChanged("Phone")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TeamID is Int NOT NULL but not part of the key, so an unset value is written as 0.
    ''' </summary>
    <Column(Storage:="_TeamID", DbType:="Int NOT NULL"), DataMember(Order:=16)> _
    Public Property TeamID() As Integer
        Get
            Return Me._TeamID
        End Get
        Set(ByVal value As Integer)
            If ((Me._TeamID = value) = False) Then
                Me.SendPropertyChanging()
                Me._TeamID = value
                Me.SendPropertyChanged("TeamID")
            End If
        End Set
    End Property

    <Column(Storage:="_CreditStatus", DbType:="VarChar(50)"), DataMember(Order:=17)> _
    Public Property CreditStatus() As String
        Get
            Return Me._CreditStatus
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CreditStatus, value) = False) Then
                Me.SendPropertyChanging()
                Me._CreditStatus = value
                Me.SendPropertyChanged("CreditStatus")
            End If
        End Set
    End Property

    <Column(Storage:="_CustomerType", DbType:="VarChar(40)"), DataMember(Order:=18)> _
    Public Property CustomerType() As String
        Get
            Return Me._CustomerType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CustomerType, value) = False) Then
                Me.SendPropertyChanging()
                Me._CustomerType = value
                Me.SendPropertyChanged("CustomerType")
            End If
        End Set
    End Property

    <Column(Storage:="_CustomerCurrency", DbType:="VarChar(3)"), DataMember(Order:=19)> _
    Public Property CustomerCurrency() As String
        Get
            Return Me._CustomerCurrency
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CustomerCurrency, value) = False) Then
                Me.SendPropertyChanging()
                Me._CustomerCurrency = value
                Me.SendPropertyChanged("CustomerCurrency")
            End If
        End Set
    End Property

    <Column(Storage:="_LossReason", DbType:="VarChar(100)"), DataMember(Order:=20)> _
    Public Property LossReason() As String
        Get
            Return Me._LossReason
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._LossReason, value) = False) Then
                Me.SendPropertyChanging()
                Me._LossReason = value
                Me.SendPropertyChanged("LossReason")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL columns map to Boolean, so any flag never assigned carries False into the
    ''' database.
    ''' </summary>
    <Column(Storage:="_AllowInboundCC", DbType:="Bit NOT NULL"), DataMember(Order:=21)> _
    Public Property AllowInboundCC() As Boolean
        Get
            Return Me._AllowInboundCC
        End Get
        Set(ByVal value As Boolean)
            If ((Me._AllowInboundCC = value) = False) Then
                Me.SendPropertyChanging()
                Me._AllowInboundCC = value
                Me.SendPropertyChanged("AllowInboundCC")
            End If
        End Set
    End Property

    <Column(Storage:="_AllowOutboundCC", DbType:="Bit NOT NULL"), DataMember(Order:=22)> _
    Public Property AllowOutboundCC() As Boolean
        Get
            Return Me._AllowOutboundCC
        End Get
        Set(ByVal value As Boolean)
            If ((Me._AllowOutboundCC = value) = False) Then
                Me.SendPropertyChanging()
                Me._AllowOutboundCC = value
                Me.SendPropertyChanged("AllowOutboundCC")
            End If
        End Set
    End Property

    <Column(Storage:="_Allow3rdParty", DbType:="Bit NOT NULL"), DataMember(Order:=23)> _
    Public Property Allow3rdParty() As Boolean
        Get
            Return Me._Allow3rdParty
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Allow3rdParty = value) = False) Then
                Me.SendPropertyChanging()
                Me._Allow3rdParty = value
                Me.SendPropertyChanged("Allow3rdParty")
            End If
        End Set
    End Property

    <Column(Storage:="_AllowFOC", DbType:="Bit NOT NULL"), DataMember(Order:=24)> _
    Public Property AllowFOC() As Boolean
        Get
            Return Me._AllowFOC
        End Get
        Set(ByVal value As Boolean)
            If ((Me._AllowFOC = value) = False) Then
                Me.SendPropertyChanging()
                Me._AllowFOC = value
                Me.SendPropertyChanged("AllowFOC")
            End If
        End Set
    End Property

    <Column(Storage:="_Wholesale", DbType:="Bit NOT NULL"), DataMember(Order:=25)> _
    Public Property Wholesale() As Boolean
        Get
            Return Me._Wholesale
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Wholesale = value) = False) Then
                Me.SendPropertyChanging()
                Me._Wholesale = value
                Me.SendPropertyChanged("Wholesale")
            End If
        End Set
    End Property

    <Column(Storage:="_AccountType", DbType:="Int NOT NULL"), DataMember(Order:=26)> _
    Public Property AccountType() As Integer
        Get
            Return Me._AccountType
        End Get
        Set(ByVal value As Integer)
            If ((Me._AccountType = value) = False) Then
                Me.SendPropertyChanging()
                Me._AccountType = value
                Me.SendPropertyChanged("AccountType")
            End If
        End Set
    End Property

    <Column(Storage:="_RequireShipperDetails", DbType:="Bit NOT NULL"), DataMember(Order:=27)> _
    Public Property RequireShipperDetails() As Boolean
        Get
            Return Me._RequireShipperDetails
        End Get
        Set(ByVal value As Boolean)
            If ((Me._RequireShipperDetails = value) = False) Then
                Me.SendPropertyChanging()
                Me._RequireShipperDetails = value
                Me.SendPropertyChanged("RequireShipperDetails")
            End If
        End Set
    End Property

    <Column(Storage:="_TaxOption", DbType:="Bit NOT NULL"), DataMember(Order:=28)> _
    Public Property TaxOption() As Boolean
        Get
            Return Me._TaxOption
        End Get
        Set(ByVal value As Boolean)
            If ((Me._TaxOption = value) = False) Then
                Me.SendPropertyChanging()
                Me._TaxOption = value
                Me.SendPropertyChanged("TaxOption")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real is a four-byte float matching Single, so a rate such as 0.175 is held as the nearest
    ''' Single, about 0.17499999. A value computed as a Double narrows to that same Single when
    ''' assigned.
    ''' </summary>
    <Column(Storage:="_TaxRate", DbType:="Real NOT NULL"), DataMember(Order:=29)> _
    Public Property TaxRate() As Single
        Get
            Return Me._TaxRate
        End Get
        Set(ByVal value As Single)
            ' Single equality has two edge cases. NaN never equals itself, so assigning NaN when
            ' the field already holds NaN still raises both events. By contrast, 0 and -0 compare
            ' equal and raise none.
            If ((Me._TaxRate = value) = False) Then
                Me.SendPropertyChanging()
                Me._TaxRate = value
                Me.SendPropertyChanged("TaxRate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Currency is Char(3) NOT NULL, while CustomerCurrency is VarChar(3) and nullable. A
    ''' two-character code therefore comes back padded from Currency but unchanged from
    ''' CustomerCurrency.
    ''' </summary>
    <Column(Storage:="_Currency", DbType:="Char(3) NOT NULL", CanBeNull:=False), DataMember(Order:=30)> _
    Public Property Currency() As String
        Get
            Return Me._Currency
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Currency, value) = False) Then
                Me.SendPropertyChanging()
                Me._Currency = value
                Me.SendPropertyChanged("Currency")
            End If
        End Set
    End Property

    <Column(Storage:="_ARAccount", DbType:="VarChar(50) NOT NULL", CanBeNull:=False), DataMember(Order:=31)> _
    Public Property ARAccount() As String
        Get
            Return Me._ARAccount
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ARAccount, value) = False) Then
                Me.SendPropertyChanging()
                Me._ARAccount = value
                Me.SendPropertyChanged("ARAccount")
            End If
        End Set
    End Property

    <Column(Storage:="_ARCurrency", DbType:="Char(3) NOT NULL", CanBeNull:=False), DataMember(Order:=32)> _
    Public Property ARCurrency() As String
        Get
            Return Me._ARCurrency
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ARCurrency, value) = False) Then
                Me.SendPropertyChanging()
                Me._ARCurrency = value
                Me.SendPropertyChanged("ARCurrency")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallInt maps to Int16, which limits values to -32768 through 32767; a larger Integer fails
    ''' at the narrowing conversion before this setter runs.
    ''' </summary>
    <Column(Storage:="_InvoicingFrequency", DbType:="SmallInt NOT NULL"), DataMember(Order:=33)> _
    Public Property InvoicingFrequency() As Int16
        Get
            Return Me._InvoicingFrequency
        End Get
        Set(ByVal value As Int16)
            If ((Me._InvoicingFrequency = value) = False) Then
                Me.SendPropertyChanging()
                Me._InvoicingFrequency = value
                Me.SendPropertyChanged("InvoicingFrequency")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime keeps whole minutes: 10:30:45 is stored as 10:31 and 10:30:20 as 10:30. After
    ''' a save and reload the value can differ from what was assigned, and assigning the original
    ''' value again then raises events.
    ''' </summary>
    <Column(Storage:="_LastModified", DbType:="SmallDateTime NOT NULL"), DataMember(Order:=34)> _
    Public Property LastModified() As Date
        Get
            Return Me._LastModified
        End Get
        Set(ByVal value As Date)
            ' DateTime.Compare looks only at ticks and ignores Kind, so a UTC Date and a local
            ' Date with the same clock reading count as equal and raise no events.
            If (DateTime.Compare(Me._LastModified, value) = 0) = False Then
                Me.SendPropertyChanging()
                Me._LastModified = value
                Me.SendPropertyChanged("LastModified")
            End If
        End Set
    End Property

    <Column(Storage:="_TS", DbType:="SmallDateTime NOT NULL"), DataMember(Order:=35)> _
    Public Property TS() As Date
        Get
            Return Me._TS
        End Get
        Set(ByVal value As Date)
            If (DateTime.Compare(Me._TS, value) = 0) = False Then
                Me.SendPropertyChanging()
                Me._TS = value
                Me.SendPropertyChanged("TS")
            End If
        End Set
    End Property

    <Column(Storage:="_DefaultProductType", DbType:="VarChar(3)"), DataMember(Order:=36)> _
    Public Property DefaultProductType() As String
        Get
            Return Me._DefaultProductType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DefaultProductType, value) = False) Then
                Me.SendPropertyChanging()
                Me._DefaultProductType = value
                Me.SendPropertyChanged("DefaultProductType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Deleted is an ordinary stored flag; setting it changes this column only and removes nothing.
    ''' </summary>
    <Column(Storage:="_Deleted", DbType:="Bit NOT NULL"), DataMember(Order:=37)> _
    Public Property Deleted() As Boolean
        Get
            Return Me._Deleted
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Deleted = value) = False) Then
                Me.SendPropertyChanging()
                Me._Deleted = value
                Me.SendPropertyChanged("Deleted")
            End If
        End Set
    End Property

    <Column(Storage:="_OfficeClosingTime", DbType:="VarChar(15)"), DataMember(Order:=38)> _
    Public Property OfficeClosingTime() As String
        Get
            Return Me._OfficeClosingTime
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._OfficeClosingTime, value) = False) Then
                Me.SendPropertyChanging()
                Me._OfficeClosingTime = value
                Me.SendPropertyChanged("OfficeClosingTime")
            End If
        End Set
    End Property

    <Column(Storage:="_Blocked", DbType:="Bit NOT NULL"), DataMember(Order:=39)> _
    Public Property Blocked() As Boolean
        Get
            Return Me._Blocked
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Blocked = value) = False) Then
                Me.SendPropertyChanging()
                Me._Blocked = value
                Me.SendPropertyChanged("Blocked")
            End If
        End Set
    End Property

    <Column(Storage:="_BlockUpdateReason", DbType:="VarChar(255)"), DataMember(Order:=40)> _
    Public Property BlockUpdateReason() As String
        Get
            Return Me._BlockUpdateReason
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BlockUpdateReason, value) = False) Then
                Me.SendPropertyChanging()
                Me._BlockUpdateReason = value
                Me.SendPropertyChanged("BlockUpdateReason")
            End If
        End Set
    End Property

    <Column(Storage:="_RequiredShipperReference", DbType:="Bit NOT NULL"), DataMember(Order:=41)> _
    Public Property RequiredShipperReference() As Boolean
        Get
            Return Me._RequiredShipperReference
        End Get
        Set(ByVal value As Boolean)
            If ((Me._RequiredShipperReference = value) = False) Then
                Me.SendPropertyChanging()
                Me._RequiredShipperReference = value
                Me.SendPropertyChanged("RequiredShipperReference")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Compared the same way as TaxRate. The matching unit is held separately in
    ''' AllowInboundCCWeightUnit, and nothing here links the two, so a caller changing one should
    ''' set the other as well.
    ''' </summary>
    <Column(Storage:="_AllowInboundCCWeight", DbType:="Real NOT NULL"), DataMember(Order:=42)> _
    Public Property AllowInboundCCWeight() As Single
        Get
            Return Me._AllowInboundCCWeight
        End Get
        Set(ByVal value As Single)
            If ((Me._AllowInboundCCWeight = value) = False) Then
                Me.SendPropertyChanging()
                Me._AllowInboundCCWeight = value
                Me.SendPropertyChanged("AllowInboundCCWeight")
            End If
        End Set
    End Property

    <Column(Storage:="_Email", DbType:="VarChar(100)"), DataMember(Order:=43)> _
    Public Property Email() As String
        Get
            Return Me._Email
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Email, value) = False) Then
                Me.SendPropertyChanging()
                Me._Email = value
                Me.SendPropertyChanged("Email")
            End If
        End Set
    End Property

    <Column(Storage:="_Mobile", DbType:="VarChar(50)"), DataMember(Order:=44)> _
    Public Property Mobile() As String
        Get
            Return Me._Mobile
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Mobile, value) = False) Then
                Me.SendPropertyChanging()
                Me._Mobile = value
                Me.SendPropertyChanged("Mobile")
            End If
        End Set
    End Property

    <Column(Storage:="_AllowInboundCCWeightUnit", DbType:="VarChar(2)"), DataMember(Order:=45)> _
    Public Property AllowInboundCCWeightUnit() As String
        Get
            Return Me._AllowInboundCCWeightUnit
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._AllowInboundCCWeightUnit, value) = False) Then
                Me.SendPropertyChanging()
                Me._AllowInboundCCWeightUnit = value
                Me.SendPropertyChanged("AllowInboundCCWeightUnit")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Real column without NOT NULL maps to Nullable(Of Single), so a database NULL loads as
    ''' Nothing rather than 0.
    ''' </summary>
    <Column(Storage:="_VolumetricFactor", DbType:="Real"), DataMember(Order:=46)> _
    Public Property VolumetricFactor() As System.Nullable(Of Single)
        Get
            Return Me._VolumetricFactor
        End Get
        Set(ByVal value As System.Nullable(Of Single))
            ' Nullable.Equals returns True when both sides lack a value or both hold equal
            ' numbers. So Nothing to Nothing is silent, Nothing to 0 raises both events, and 1.5
            ' to 1.5 raises neither.
            If (Me._VolumetricFactor.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._VolumetricFactor = value
                Me.SendPropertyChanged("VolumetricFactor")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Overridable so a subclass can intercept or extend notification. The check against the hidden
    ''' event field means nothing is raised when no handler is attached, and every raise passes the
    ''' shared empty-named arguments.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike PropertyChanging, this builds a new argument object carrying the property name on
    ''' each raise, and only when a handler is attached. The name strings passed by the setters must
    ''' match the property names exactly, because bindings match on them.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Shared setup for the constructor and the deserialization callback. Anything placed here must
    ''' not rely on constructor arguments or instance field initializers, because neither runs on
    ''' the deserialization path.
    ''' </summary>
    Private Sub Initialize()
    End Sub

    ''' <summary>
    ''' EditorBrowsable Never hides the method from IntelliSense. It stays public and is invoked by
    ''' the serializer through the OnDeserializing attribute before any data members are filled in.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    <OnDeserializing()> _
    Public Sub OnDeserializing(ByVal context As StreamingContext)
        ' Runs before incoming DataMember values are written, so any field that Initialize sets is
        ' overwritten when the payload carries that member.
        Initialize()
    End Sub
End Class
