' Maps one row of dbo.AE_Shipment_ProductTypes for LINQ to SQL and also exposes it as a WCF data
' contract. Each column property keeps its value in the private field named by the Column
' attribute's Storage, so LINQ to SQL can fill rows without running the setters. A setter that
' receives a different value raises PropertyChanging, writes the field, then raises
' PropertyChanged, which is how a DataContext learns about edits. Construction and data contract
' deserialization both run Initialize, whose body is empty.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.Data.Linq.SqlClient
Imports System.Runtime.Serialization

''' <summary>
''' Only properties marked DataMember are serialized, and their Order values 1 to 16 fix the element
''' sequence. Renumbering or inserting members changes the wire format that clients of this contract
''' expect.
''' </summary>
<Table(Name:="dbo.AE_Shipment_ProductTypes")> _
<DataContract()> _
Public Class AWBProductTypeRecord
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared args object with an empty property name is reused for every PropertyChanging
    ''' event. The event says only that some property is about to change, not which one, so no
    ''' allocation is needed on each set.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Table Column Properties"

    Private _ID As Integer
    ''' <summary>
    ''' The database assigns this identity key on insert, and AutoSync.OnInsert writes the generated
    ''' value back into _ID afterwards. Code should not rely on a value it set before the insert.
    ''' </summary>
    <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    <DataMember(Order:=1)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            ' Assigning the value the property already holds raises no events, so the object is
            ' not reported as changed.
            If (Me._ID <> value) Then
                ' Changing must fire before the field is written, so a listener can still read the
                ' old value. Moving it after the assignment would hand the tracker the new value
                ' as the original.
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    Private _ShipmentType As String
    ''' <summary>
    ''' CanBeNull=False mirrors NOT NULL, but the setter neither rejects Nothing nor checks the
    ''' VarChar(5) length. Both limits are enforced only by the database.
    ''' </summary>
    <Column(Storage:="_ShipmentType", DbType:="VarChar(5) NOT NULL", CanBeNull:=False)> _
    <DataMember(Order:=2)> _
    Public Property ShipmentType() As String
        Get
            Return Me._ShipmentType
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals accepts Nothing on either side: Nothing equals Nothing, but
            ' Nothing and "" differ. The comparison is ordinal and case-sensitive, so "ab" to "AB"
            ' counts as a change.
            If (Not String.Equals(Me._ShipmentType, value)) Then
                Me.SendPropertyChanging()
                Me._ShipmentType = value
                Me.SendPropertyChanged("ShipmentType")
            End If
        End Set
    End Property

    Private _Prod_Group As String
    <Column(Storage:="_Prod_Group", DbType:="VarChar(3) NOT NULL", CanBeNull:=False)> _
    <DataMember(Order:=3)> _
    Public Property Prod_Group() As String
        Get
            Return Me._Prod_Group
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._Prod_Group, value)) Then
                Me.SendPropertyChanging()
                Me._Prod_Group = value
                Me.SendPropertyChanged("Prod_Group")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the Decimal(19,4) factors below, this column is single-precision Real. Nothing maps
    ''' to SQL NULL.
    ''' </summary>
    Private _Weight_Factor As Nullable(Of Single)
    <Column(Storage:="_Weight_Factor", DbType:="Real")> _
    <DataMember(Order:=4)> _
    Public Property Weight_Factor() As Nullable(Of Single)
        Get
            Return Me._Weight_Factor
        End Get
        Set(ByVal value As Nullable(Of Single))
            ' Nullable.Equals treats two Nothings as equal and a value as unequal to Nothing. So
            ' setting Nothing over 2.5 raises events, while Nothing over Nothing does not.
            If (Not Me._Weight_Factor.Equals(value)) Then
                Me.SendPropertyChanging()
                Me._Weight_Factor = value
                Me.SendPropertyChanged("Weight_Factor")
            End If
        End Set
    End Property

    Private _WeightFactor_KG As Nullable(Of Decimal)
    ''' <summary>
    ''' Decimal(19,4) allows 15 digits before the point and 4 after it.
    ''' </summary>
    <Column(Storage:="_WeightFactor_KG", DbType:="Decimal(19,4)")> _
    <DataMember(Order:=5)> _
    Public Property WeightFactor_KG() As Nullable(Of Decimal)
        Get
            Return Me._WeightFactor_KG
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' Decimal equality compares numeric value and ignores scale, so replacing 1.0 with
            ' 1.00 raises no events.
            If (Not Me._WeightFactor_KG.Equals(value)) Then
                Me.SendPropertyChanging()
                Me._WeightFactor_KG = value
                Me.SendPropertyChanged("WeightFactor_KG")
            End If
        End Set
    End Property

    Private _WeightFactor_LB As Nullable(Of Decimal)
    <Column(Storage:="_WeightFactor_LB", DbType:="Decimal(19,4)")> _
    <DataMember(Order:=6)> _
    Public Property WeightFactor_LB() As Nullable(Of Decimal)
        Get
            Return Me._WeightFactor_LB
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If (Not Me._WeightFactor_LB.Equals(value)) Then
                Me.SendPropertyChanging()
                Me._WeightFactor_LB = value
                Me.SendPropertyChanged("WeightFactor_LB")
            End If
        End Set
    End Property

    Private _KGToCBM As Nullable(Of Decimal)
    <Column(Storage:="_KGToCBM", DbType:="Decimal(19,4)")> _
    <DataMember(Order:=7)> _
    Public Property KGToCBM() As Nullable(Of Decimal)
        Get
            Return Me._KGToCBM
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If (Not Me._KGToCBM.Equals(value)) Then
                Me.SendPropertyChanging()
                Me._KGToCBM = value
                Me.SendPropertyChanged("KGToCBM")
            End If
        End Set
    End Property

    Private _LBToCBM As Nullable(Of Decimal)
    <Column(Storage:="_LBToCBM", DbType:="Decimal(19,4)")> _
    <DataMember(Order:=8)> _
    Public Property LBToCBM() As Nullable(Of Decimal)
        Get
            Return Me._LBToCBM
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If (Not Me._LBToCBM.Equals(value)) Then
                Me.SendPropertyChanging()
                Me._LBToCBM = value
                Me.SendPropertyChanged("LBToCBM")
            End If
        End Set
    End Property

    Private _DimsMAWB As String
    ''' <summary>
    ''' Char(2) is fixed length, so SQL Server returns a one-character value padded with a trailing
    ''' space. Assigning "A" to a loaded "A " is then seen as a change.
    ''' </summary>
    <Column(Storage:="_DimsMAWB", DbType:="Char(2)")> _
    <DataMember(Order:=9)> _
    Public Property DimsMAWB() As String
        Get
            Return Me._DimsMAWB
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._DimsMAWB, value)) Then
                Me.SendPropertyChanging()
                Me._DimsMAWB = value
                Me.SendPropertyChanged("DimsMAWB")
            End If
        End Set
    End Property

    Private _SellingMAWB As String
    <Column(Storage:="_SellingMAWB", DbType:="Char(2)")> _
    <DataMember(Order:=10)> _
    Public Property SellingMAWB() As String
        Get
            Return Me._SellingMAWB
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._SellingMAWB, value)) Then
                Me.SendPropertyChanging()
                Me._SellingMAWB = value
                Me.SendPropertyChanged("SellingMAWB")
            End If
        End Set
    End Property

    Private _CostMAWB As String
    <Column(Storage:="_CostMAWB", DbType:="Char(2)")> _
    <DataMember(Order:=11)> _
    Public Property CostMAWB() As String
        Get
            Return Me._CostMAWB
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._CostMAWB, value)) Then
                Me.SendPropertyChanging()
                Me._CostMAWB = value
                Me.SendPropertyChanged("CostMAWB")
            End If
        End Set
    End Property

    Private _DimsHAWB As String
    <Column(Storage:="_DimsHAWB", DbType:="Char(2)")> _
    <DataMember(Order:=12)> _
    Public Property DimsHAWB() As String
        Get
            Return Me._DimsHAWB
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._DimsHAWB, value)) Then
                Me.SendPropertyChanging()
                Me._DimsHAWB = value
                Me.SendPropertyChanged("DimsHAWB")
            End If
        End Set
    End Property

    Private _SellingHAWB As String
    <Column(Storage:="_SellingHAWB", DbType:="Char(2)")> _
    <DataMember(Order:=13)> _
    Public Property SellingHAWB() As String
        Get
            Return Me._SellingHAWB
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._SellingHAWB, value)) Then
                Me.SendPropertyChanging()
                Me._SellingHAWB = value
                Me.SendPropertyChanged("SellingHAWB")
            End If
        End Set
    End Property

    Private _CostHAWB As String
    <Column(Storage:="_CostHAWB", DbType:="Char(2)")> _
    <DataMember(Order:=14)> _
    Public Property CostHAWB() As String
        Get
            Return Me._CostHAWB
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._CostHAWB, value)) Then
                Me.SendPropertyChanging()
                Me._CostHAWB = value
                Me.SendPropertyChanged("CostHAWB")
            End If
        End Set
    End Property

    Private _GroupMAWBItems As Nullable(Of Boolean)
    ''' <summary>
    ''' Bit mapped to Nullable(Of Boolean) has three states, and Nothing is distinct from False.
    ''' </summary>
    <Column(Storage:="_GroupMAWBItems", DbType:="Bit")> _
    <DataMember(Order:=15)> _
    Public Property GroupMAWBItems() As Nullable(Of Boolean)
        Get
            Return Me._GroupMAWBItems
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (Not Me._GroupMAWBItems.Equals(value)) Then
                Me.SendPropertyChanging()
                Me._GroupMAWBItems = value
                Me.SendPropertyChanged("GroupMAWBItems")
            End If
        End Set
    End Property

    Private _TypeDescription As String
    ''' <summary>
    ''' Optional free-text column; the setter does not enforce the 50-character limit.
    ''' </summary>
    <Column(Storage:="_TypeDescription", DbType:="VarChar(50)")> _
    <DataMember(Order:=16)> _
    Public Property TypeDescription() As String
        Get
            Return Me._TypeDescription
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._TypeDescription, value)) Then
                Me.SendPropertyChanging()
                Me._TypeDescription = value
                Me.SendPropertyChanged("TypeDescription")
            End If
        End Set
    End Property

#End Region

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Checking the hidden PropertyChangingEvent delegate skips the call when nobody listens.
    ''' Overridable lets a subclass extend notification for every property at once.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, AWBProductTypeRecord.emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new args object is built each time because it carries the name. Each setter must pass its
    ''' exact property name for listeners matching by name to react.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' The constructor goes through Initialize, as deserialization does, so any setup placed there
    ''' applies to both ways an instance is created.
    ''' </summary>
    Public Sub New()
        Me.Initialize()
    End Sub

    Private Sub Initialize()
    End Sub

    ''' <summary>
    ''' DataContractSerializer creates instances without calling a constructor. This OnDeserializing
    ''' callback therefore reruns Initialize before the members are filled in.
    ''' EditorBrowsable(Never) hides it from IntelliSense listings.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Never), OnDeserializing> _
    Public Sub OnDeserializing(ByVal context As StreamingContext)
        Me.Initialize()
    End Sub
End Class
