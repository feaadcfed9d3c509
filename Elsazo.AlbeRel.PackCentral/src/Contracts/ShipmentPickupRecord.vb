' Maps rows of dbo.udv_ShipmentsPickupsDetails for reading through LINQ to SQL, placing columns
' such as Waybill_No, Ship_Date and Total_Price beside Pickup_ID and CollectionRef. Unlike the two
' entity classes in this namespace, it implements neither INotifyPropertyChanging nor
' INotifyPropertyChanged, and its setters only compare and assign. No column is marked
' IsPrimaryKey, so LINQ to SQL can return these rows from queries but refuses to insert, update or
' delete them through the table. The framework fills the storage fields directly when it
' materializes a row, so setters run only when calling code assigns a property.
Imports System.Data.Linq.Mapping

Namespace Contracts
<Table(Name:="dbo.udv_ShipmentsPickupsDetails")> Public Class ShipmentPickupRecord
#Region "Fields"
    Private _Waybill_No As String
    Private _Ship_Date As Nullable(Of Date)
    Private _Rcpt_Name As String
    Private _Shpr_CountryCode As String
    Private _Shpr_CountryName As String
    Private _Rcpt_CountryCode As String
    Private _Rcpt_CountryName As String
    Private _Product_Group As String
    Private _Hist_CurrentStatus As String
    ''' <summary>
    ''' Shpt_Status, ID, Total_Price, Waybill_PACKRegGUID and TS are non-nullable value types that
    ''' match their NOT NULL columns; a NULL arriving in any of them makes materialization throw.
    ''' </summary>
    Private _Shpt_Status As Int16
    Private _ID As Integer
    Private _Total_Price As Single
    Private _Price_Currency As String
    Private _CollectionRef As String
    Private _Product_Type As String
    Private _Prod_GroupName As String
    ''' <summary>
    ''' Nullable because its column allows NULL, unlike the NOT NULL PickupID on
    ''' PackPickupDetailRecord.
    ''' </summary>
    Private _Pickup_ID As Nullable(Of Integer)
    Private _Waybill_PACKRegGUID As Guid
    Private _TS As DateTime
    Private _Waybill_Ref As String
    Private _Prod_Description As String
    Private _Shpr_Ref As String
    Private _Shpr_Acct_No As String
    Private _Thrd_Acct_No As String
    ''' <summary>
    ''' A NULL in the Char(1) column reads as Nothing rather than as a character.
    ''' </summary>
    Private _CMT As Nullable(Of Char)
    Private _Payment_method As String
    Private _Origin_Entity As String
    Private _Dest_Entity As String
    Private _Rcpt_Acct_No As String
    Private _Thrd_Entity As String
    Private _Shpr_City As String
    Private _Rcpt_City As String
    Private _Services As String

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Parameterless constructor that LINQ to SQL uses to create each row before filling its
    ''' fields.
    ''' </summary>
    Public Sub New()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Waybill_No and the two country name columns are the only string columns here declared NOT
    ''' NULL.
    ''' </summary>
    <Column(storage:="_Waybill_No", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property Waybill_No() As String
        Get
            Return Me._Waybill_No
        End Get
        Set(ByVal value As String)
            ' Because nothing is raised, the comparison only skips a redundant write;
            ' String.Equals is ordinal and case-sensitive, so "ab" over "AB" still assigns.
            If (String.Equals(Me._Waybill_No, value) = False) Then
                Me._Waybill_No = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' SmallDateTime keeps whole minutes, so a loaded Ship_Date always has zero seconds.
    ''' </summary>
    <Column(storage:="_Ship_Date", DbType:="SmallDateTime")> _
    Public Property Ship_Date() As Nullable(Of DateTime)
        Get
            Return Me._Ship_Date
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Nullable Equals: Nothing over Nothing skips the write, and a date over Nothing
            ' assigns.
            If (_Ship_Date.Equals(value) = False) Then
                Me._Ship_Date = value
            End If
        End Set
    End Property
    <Column(storage:="_Rcpt_Name", DbType:="NVarChar(255)")> _
    Public Property Rcpt_Name() As String
        Get
            Return Me._Rcpt_Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Name, value) = False) Then
                Me._Rcpt_Name = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(2) pads shorter values with spaces, so a one-letter code reads back with a trailing
    ''' space.
    ''' </summary>
    <Column(storage:="_Shpr_CountryCode", DbType:="Char(2)")> _
    Public Property Shpr_CountryCode() As String
        Get
            Return Me._Shpr_CountryCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_CountryCode, value) = False) Then
                Me._Shpr_CountryCode = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This name column is NOT NULL while the code column beside it allows NULL, so a row can carry
    ''' a country name while Shpr_CountryCode is Nothing.
    ''' </summary>
    <Column(storage:="_Shpr_CountryName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property Shpr_CountryName() As String
        Get
            Return Me._Shpr_CountryName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_CountryName, value) = False) Then
                Me._Shpr_CountryName = value
            End If
        End Set
    End Property

    <Column(storage:="_Rcpt_CountryCode", DbType:="Char(2)")> _
    Public Property Rcpt_CountryCode() As String
        Get
            Return Me._Rcpt_CountryCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_CountryCode, value) = False) Then
                Me._Rcpt_CountryCode = value
            End If
        End Set
    End Property

    <Column(storage:="_Rcpt_CountryName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property Rcpt_CountryName() As String
        Get
            Return Me._Rcpt_CountryName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_CountryName, value) = False) Then
                Me._Rcpt_CountryName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(3), the same width as ProductGroup on PackPickupDetailRecord; values shorter than three
    ''' characters come back padded with spaces.
    ''' </summary>
    <Column(storage:="_Product_Group", DbType:="Char(3)")> _
    Public Property Product_Group() As String
        Get
            Return Me._Product_Group
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Product_Group, value) = False) Then
                Me._Product_Group = value
            End If
        End Set
    End Property

    <Column(storage:="_Hist_CurrentStatus", DbType:="VarChar(50)")> _
    Public Property Hist_CurrentStatus() As String
        Get
            Return Me._Hist_CurrentStatus
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Hist_CurrentStatus, value) = False) Then
                Me._Hist_CurrentStatus = value
            End If
        End Set
    End Property

   ''' <summary>
   ''' Int16 matches SmallInt; with Shpt_Status at 5, assigning 5 leaves the field untouched.
   ''' </summary>
   <Column(storage:="_Shpt_Status", DbType:="SmallInt NOT NULL")> _
    Public Property Shpt_Status() As Int16
        Get
            Return Me._Shpt_Status
        End Get
        Set(ByVal value As Short)
            If (Me._Shpt_Status = value) = False Then
                Me._Shpt_Status = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' ID is mapped as an ordinary column, not as a key or generated value, so LINQ to SQL does not
    ''' use it to recognize the same row across queries.
    ''' </summary>
    <Column(storage:="_ID", DbType:="Int NOT NULL")> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            If (Me._ID = value) = False Then
                Me._ID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real keeps about seven significant digits: a price of 1234567.89 is held as 1234567.875, the
    ''' nearest Single.
    ''' </summary>
    <Column(storage:="_Total_Price", DbType:="Real NOT NULL")> _
    Public Property Total_Price() As Single
        Get
            Return Me._Total_Price
        End Get
        Set(ByVal value As Single)
            If (Me._Total_Price = value) = False Then
                Me._Total_Price = value
            End If
        End Set
    End Property

    <Column(storage:="_Price_Currency", DbType:="Char(3)")> _
    Public Property Price_Currency() As String
        Get
            Return Me._Price_Currency
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Price_Currency, value) = False) Then
                Me._Price_Currency = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(8) allows at most eight characters; the setter does not check length.
    ''' </summary>
    <Column(storage:="_CollectionRef", DbType:="VarChar(8)")> _
    Public Property CollectionRef() As String
        Get
            Return Me._CollectionRef
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CollectionRef, value) = False) Then
                Me._CollectionRef = value
            End If
        End Set
    End Property

    <Column(storage:="_Product_Type", DbType:="Char(3)")> _
    Public Property Product_Type() As String
        Get
            Return Me._Product_Type
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Product_Type, value) = False) Then
                Me._Product_Type = value
            End If
        End Set
    End Property

    <Column(storage:="_Prod_GroupName", DbType:="VarChar(50)")> _
    Public Property Prod_GroupName() As String
        Get
            Return Me._Prod_GroupName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Prod_GroupName, value) = False) Then
                Me._Prod_GroupName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' With Pickup_ID at Nothing, assigning 7 writes the field, while assigning Nothing skips the
    ''' write.
    ''' </summary>
    <Column(storage:="_Pickup_ID", DbType:="Int")> _
    Public Property Pickup_ID() As Nullable(Of Integer)
        Get
            Return Me._Pickup_ID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (_Pickup_ID.Equals(value) = False) Then
                Me._Pickup_ID = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Guid equality compares all sixteen bytes, so only an identical identifier counts as
    ''' unchanged.
    ''' </summary>
    <Column(storage:="_Waybill_PACKRegGUID", DbType:="UniqueIdentifier NOT NULL")> _
    Public Property Waybill_PACKRegGUID() As Guid
        Get
            Return Me._Waybill_PACKRegGUID
        End Get
        Set(ByVal value As Guid)
            If (Me._Waybill_PACKRegGUID = value) = False Then
                Me._Waybill_PACKRegGUID = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' SmallDateTime makes this TS minute-precise, coarser than the DateTime TS on
    ''' PackPickupDetailRecord; DateTime.Compare checks ticks only and ignores Kind.
    ''' </summary>
    <Column(storage:="_TS", DbType:="SmallDateTime NOT NULL")> _
    Public Property TS() As DateTime
        Get
            Return Me._TS
        End Get
        Set(ByVal value As DateTime)
            If (DateTime.Compare(Me._TS, value) = 0) = False Then
                Me._TS = value
            End If
        End Set
    End Property

    <Column(storage:="_Waybill_Ref", DbType:="NVarChar(50)")> _
    Public Property Waybill_Ref() As String
        Get
            Return Me._Waybill_Ref
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Waybill_Ref, value) = False) Then
                Me._Waybill_Ref = value
            End If
        End Set
    End Property

    <Column(storage:="_Prod_Description", DbType:="NVarChar(255)")> _
    Public Property Prod_Description() As String
        Get
            Return Me._Prod_Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Prod_Description, value) = False) Then
                Me._Prod_Description = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' NVarChar(1024), the widest text column in this class, holding Unicode text.
    ''' </summary>
    <Column(storage:="_Shpr_Ref", DbType:="NVarChar(1024)")> _
    Public Property Shpr_Ref() As String
        Get
            Return Me._Shpr_Ref
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Ref, value) = False) Then
                Me._Shpr_Ref = value
            End If
        End Set
    End Property

    <Column(storage:="_Shpr_Acct_No", DbType:="VarChar(50)")> _
    Public Property Shpr_Acct_No() As String
        Get
            Return Me._Shpr_Acct_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_Acct_No, value) = False) Then
                Me._Shpr_Acct_No = value
            End If
        End Set
    End Property

    <Column(storage:="_Thrd_Acct_No", DbType:="VarChar(50)")> _
    Public Property Thrd_Acct_No() As String
        Get
            Return Me._Thrd_Acct_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Acct_No, value) = False) Then
                Me._Thrd_Acct_No = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing and any character compare as different, and two Nothing values compare as equal.
    ''' </summary>
    <Column(storage:="_CMT", DbType:="Char(1)")> _
    Public Property CMT() As Nullable(Of Char)
        Get
            Return Me._CMT
        End Get
        Set(ByVal value As Nullable(Of Char))
            If (_CMT.Equals(value) = False) Then
                Me._CMT = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text up to 50 characters, unlike the one-character Payment on PackPickupDetailRecord; this
    ''' class does not convert between the two.
    ''' </summary>
    <Column(storage:="_Payment_method", DbType:="VarChar(50)")> _
    Public Property Payment_method() As String
        Get
            Return Me._Payment_method
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Payment_method, value) = False) Then
                Me._Payment_method = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Origin_Entity, Dest_Entity and Thrd_Entity are all Char(3), so shorter values come back
    ''' space-padded: String.Equals("AB ", "AB") is False unless calling code trims.
    ''' </summary>
    <Column(storage:="_Origin_Entity", DbType:="Char(3)")> _
    Public Property Origin_Entity() As String
        Get
            Return Me._Origin_Entity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Origin_Entity, value) = False) Then
                Me._Origin_Entity = value
            End If
        End Set
    End Property

    <Column(storage:="_Dest_Entity", DbType:="Char(3)")> _
    Public Property Dest_Entity() As String
        Get
            Return Me._Dest_Entity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Dest_Entity, value) = False) Then
                Me._Dest_Entity = value
            End If
        End Set
    End Property

    <Column(storage:="_Rcpt_Acct_No", DbType:="VarChar(50)")> _
    Public Property Rcpt_Acct_No() As String
        Get
            Return Me._Rcpt_Acct_No
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_Acct_No, value) = False) Then
                Me._Rcpt_Acct_No = value
            End If
        End Set
    End Property

    <Column(storage:="_Thrd_Entity", DbType:="Char(3)")> _
    Public Property Thrd_Entity() As String
        Get
            Return Me._Thrd_Entity
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Thrd_Entity, value) = False) Then
                Me._Thrd_Entity = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shpr_City and Rcpt_City each hold up to 100 non-Unicode characters.
    ''' </summary>
    <Column(storage:="_Shpr_City", DbType:="VarChar(100)")> _
    Public Property Shpr_City() As String
        Get
            Return Me._Shpr_City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Shpr_City, value) = False) Then
                Me._Shpr_City = value
            End If
        End Set
    End Property

    <Column(storage:="_Rcpt_City", DbType:="VarChar(100)")> _
    Public Property Rcpt_City() As String
        Get
            Return Me._Rcpt_City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Rcpt_City, value) = False) Then
                Me._Rcpt_City = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Services holds up to 50 non-Unicode characters; like every setter here it raises no event,
    ''' so bound UI does not refresh when it is assigned.
    ''' </summary>
    <Column(storage:="_Services", dbtype:="varchar(50)")> _
    Public Property Services() As String
        Get
            Return Me._Services
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Services, value) = False) Then
                Me._Services = value
            End If
        End Set
    End Property
#End Region


End Class
End Namespace
