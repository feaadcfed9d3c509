' Maps one row of dbo.Pack_Pickup_Details to an object for LINQ to SQL. Each Column attribute
' names the private field that the framework reads and writes directly, so loading rows from the
' database fills the fields without running any setter. When calling code assigns a property, the
' setter compares the new value with the stored one. Only if they differ does it call
' SendPropertyChanging, write the field, then call SendPropertyChanged with the property name. The
' changing event lets a tracking DataContext copy the row's old values before the write, and the
' changed event informs any other listener afterwards.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Contracts
''' <summary>
''' No column here sets IsVersion or UpdateCheck, so on update LINQ to SQL compares every mapped
''' column with the values it loaded.
''' </summary>
<Table(Name:="dbo.Pack_Pickup_Details")> Public Class PackPickupDetailRecord
    Implements INotifyPropertyChanging, INotifyPropertyChanged
#Region "Fields"
    Private _ID As Integer
    Private _PickupID As Integer
    Private _ProductGroup, _ProductType As String
    ''' <summary>
    ''' Int16 matches SmallInt, so every value from -32768 to 32767 fits the column.
    ''' </summary>
    Private _Shipments As Int16
    ''' <summary>
    ''' Nothing in any of these Nullable fields is written as SQL NULL; the non-nullable fields
    ''' always send a value.
    ''' </summary>
    Private _Payment As Nullable(Of Char)
    Private _Charges As Nullable(Of Decimal), _ExtraCharges As Nullable(Of Decimal)
    Private _Pieces As Nullable(Of Integer)
    Private _Weight As Nullable(Of Single)
    Private _Dimensions As String
    Private _TS As DateTime
    Private _Comments As String
    Private _Cube As Nullable(Of Single)
    Private _PackageType As Byte

#End Region

#Region "INotifyPropertyChanging Members"
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
#End Region

#Region "INotifyPropertyChanged Members"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' One shared args object serves every PropertyChanging raise from every instance; its property
    ''' name is empty, so listeners learn that the row is about to change but not which column.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' LINQ to SQL creates rows through this parameterless constructor and then fills the storage
    ''' fields directly.
    ''' </summary>
    Public Sub New()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' IsDbGenerated with AutoSync.OnInsert leaves ID out of the INSERT and reads the identity
    ''' value back into _ID afterwards; because the framework writes the storage field, that
    ''' read-back raises no events.
    ''' </summary>
    <Column(storage:="_ID", autosync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            ' Both notifications fire only on a real change, so assigning the current ID again
            ' leaves the row unmarked.
            If ((Me._ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    <Column(storage:="_PickupID", DbType:="Int NOT NULL")> _
    Public Property PickupID() As Integer
        Get
            Return Me._PickupID
        End Get
        Set(ByVal value As Integer)
            If ((Me._PickupID = value) = False) Then
                Me.SendPropertyChanging()
                Me._PickupID = value
                Me.SendPropertyChanged("PickupID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull false matches the NOT NULL in DbType; the setter still accepts Nothing and stores
    ''' it unchanged.
    ''' </summary>
    <Column(storage:="_ProductGroup", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property ProductGroup() As String
        Get
            Return Me._ProductGroup
        End Get
        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive and accepts Nothing on either side:
            ' "abc" over "ABC" is a change, Nothing over Nothing is not. A Char(3) column pads
            ' short values with spaces, so a loaded "AB" reads back as "AB " and assigning "AB"
            ' raises both events.
            If (String.Equals(Me._ProductGroup, value) = False) Then
                Me.SendPropertyChanging()
                Me._ProductGroup = value
                Me.SendPropertyChanged("ProductGroup")
            End If
        End Set
    End Property
    <Column(storage:="_ProductType", DbType:="Char(3)")> _
    Public Property ProductType() As String
        Get
            Return Me._ProductType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ProductType, value) = False) Then
                Me.SendPropertyChanging()
                Me._ProductType = value
                Me.SendPropertyChanged("ProductType")
            End If
        End Set
    End Property

    <Column(storage:="_Shipments", DbType:="SmallInt NOT NULL")> _
    Public Property Shipments() As Int16
        Get
            Return Me._Shipments
        End Get
        Set(ByVal value As Short)
            ' With Shipments at 3, assigning 3 does nothing, while assigning 4 raises changing,
            ' writes, then raises changed.
            If ((Me._Shipments = value) = False) Then
                Me.SendPropertyChanging()
                Me._Shipments = value
                Me.SendPropertyChanged("Shipments")
            End If
        End Set
    End Property

    <Column(storage:="_Payment", DbType:="Char(1)")> _
    Public Property Payment() As Nullable(Of Char)
        Get
            Return Me._Payment
        End Get
        Set(ByVal value As Nullable(Of Char))
            ' Nullable Equals treats two Nothing values as equal and Nothing against a character
            ' as different, so clearing an already empty Payment raises nothing.
            If (_Payment.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Payment = value
                Me.SendPropertyChanged("Payment")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal(19,4) keeps four digits after the point and fifteen before it, so the column cannot
    ''' hold every Decimal this property accepts.
    ''' </summary>
    <Column(storage:="_Charges", DbType:="Decimal(19,4)")> _
    Public Property Charges() As Nullable(Of Decimal)
        Get
            Return Me._Charges
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If (_Charges.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Charges = value
                Me.SendPropertyChanged("Charges")
            End If
        End Set
    End Property

    <Column(storage:="_ExtraCharges", DbType:="Decimal(19,4)")> _
    Public Property ExtraCharges() As Nullable(Of Decimal)
        Get
            Return Me._ExtraCharges
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            If (_ExtraCharges.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ExtraCharges = value
                Me.SendPropertyChanged("ExtraCharges")
            End If
        End Set
    End Property

    <Column(storage:="_Pieces", DbType:="Int")> _
    Public Property Pieces() As Nullable(Of Integer)
        Get
            Return Me._Pieces
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (_Pieces.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Pieces = value
                Me.SendPropertyChanged("Pieces")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Real is single precision like Single, so only about seven significant digits survive the
    ''' round trip.
    ''' </summary>
    <Column(storage:="_Weight", DbType:="Real")> _
    Public Property Weight() As Nullable(Of Single)
        Get
            Return Me._Weight
        End Get
        Set(ByVal value As Nullable(Of Single))
            If (_Weight.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Weight = value
                Me.SendPropertyChanged("Weight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds up to 50 non-Unicode characters; the setter does not check length.
    ''' </summary>
    <Column(storage:="_Dimensions", dbtype:="VarChar(50)")> _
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
    ''' SQL DateTime stores time in steps of about 3.33 ms, so a TS written with .001 milliseconds
    ''' reads back as .000 and no longer equals the value that was written.
    ''' </summary>
    <Column(storage:="_TS", DbType:="DateTime NOT NULL")> _
    Public Property TS() As DateTime
        Get
            Return Me._TS
        End Get
        Set(ByVal value As DateTime)
            If ((Me._TS = value) = False) Then
                Me.SendPropertyChanging()
                Me._TS = value
                Me.SendPropertyChanged("TS")
            End If
        End Set
    End Property

    <Column(storage:="_Comments", dbtype:="VarChar(255)")> _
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

    <Column(storage:="_Cube", dbtype:="Real")> _
    Public Property Cube() As Nullable(Of Single)
        Get
            Return Me._Cube
        End Get
        Set(ByVal value As Nullable(Of Single))
            If (_Cube.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._Cube = value
                Me.SendPropertyChanged("Cube")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TinyInt spans 0 to 255, the same range as Byte, so every value the setter accepts fits the
    ''' column.
    ''' </summary>
    <Column(storage:="_PackageType", dbtype:="TinyInt NOT NULL")> _
    Public Property PackageType() As Byte
        Get
            Return Me._PackageType
        End Get
        Set(ByVal value As Byte)
            If (Me._PackageType = value) = False Then
                Me.SendPropertyChanging()
                Me._PackageType = value
                Me.SendPropertyChanged("PackageType")
            End If
        End Set
    End Property

#End Region

#Region "Methods"
    ''' <summary>
    ''' Raised before the field is overwritten so that a tracking DataContext can copy the old
    ''' values first; raising it after the write would record the new value as the original. An
    ''' override that skips the base call stops the event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden field that VB creates for the event, and it is
        ' Nothing until a handler is attached.
        If PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds a new args object on each call because, unlike the changing event, it carries the
    ''' name of the property that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region
End Class
End Namespace
