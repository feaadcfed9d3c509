' Maps one row of dbo.System_Customer_Settings for LINQ to SQL and for data contract
' serialization. Four columns, SettingType, Entity, CustomerID and SettingID, together form the
' composite primary key. Every setter compares the new value with its backing field. Only when it
' differs does it raise PropertyChanging before the write and PropertyChanged after it, which lets
' a DataContext snapshot original values before the first edit. Initialize is reached from both
' the constructor and OnDeserializing, because data contract deserialization does not run
' constructors.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Runtime.Serialization

<DataContract()> _
<Table(Name:="dbo.System_Customer_Settings")> _
Public Class SystemCustomerSettingRecord
    Implements INotifyPropertyChanging _
             , INotifyPropertyChanged

#Region " Private Members "

    ''' <summary>
    ''' Each Column attribute names one of these fields as Storage, so LINQ to SQL fills the fields
    ''' directly when materializing rows and bypasses the setters and their events.
    ''' </summary>
    Private _SettingType As Byte
    Private _Entity As String
    Private _CustomerID As Integer
    Private _SettingID As Integer
    Private _Name As String
    Private _Description As String
    Private _ControlType As Byte
    Private _Value As String
    Private _ModifiedBy As String
    Private _CreatedBy As String
    Private _ModifiedDate As Date
    Private _TS As Date

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        Me.Initialize()
    End Sub

#End Region

#Region " Table Definitions "

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' PropertyChanging is always raised with this one shared, name-less args instance, which saves
    ''' an allocation on each change. Listeners learn only that something on the object is about to
    ''' change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' DataMember Order fixes the serialized member sequence at 1 through 12. IsPrimaryKey marks
    ''' this as the first of the four key columns.
    ''' </summary>
    <DataMember(Order:=1)> _
    <Column(Storage:="_SettingType", DbType:="TinyInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property SettingType() As Byte
        Get
            Return Me._SettingType
        End Get
        Set(value As Byte)
            ' An assignment of the current value raises no events, so the change tracker does not
            ' see the entity as modified.
            If _SettingType <> value Then
                Me.SendPropertyChanging()
                Me._SettingType = value
                Me.SendPropertyChanged("SettingType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(3) is a fixed-length column, so SQL Server pads shorter values with trailing spaces on
    ''' the way back.
    ''' </summary>
    <DataMember(Order:=2)> _
    <Column(Storage:="_Entity", DbType:="Char(3) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property Entity() As String
        Get
            Return Me._Entity
        End Get
        Set(value As String)
            ' The shared String.Equals accepts Nothing on either side. Nothing compared with
            ' Nothing counts as unchanged, but Nothing compared with an empty string counts as a
            ' change.
            If String.Equals(_Entity, value) = False Then
                Me.SendPropertyChanging()
                Me._Entity = value
                Me.SendPropertyChanged("Entity")
            End If
        End Set
    End Property

    <DataMember(Order:=3)> _
    <Column(Storage:="_CustomerID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set(value As Integer)
            If _CustomerID <> value Then
                Me.SendPropertyChanging()
                Me._CustomerID = value
                Me.SendPropertyChanged("CustomerID")
            End If
        End Set
    End Property

    <DataMember(Order:=4)> _
    <Column(Storage:="_SettingID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property SettingID() As Integer
        Get
            Return Me._SettingID
        End Get
        Set(value As Integer)
            If _SettingID <> value Then
                Me.SendPropertyChanging()
                Me._SettingID = value
                Me.SendPropertyChanged("SettingID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Without NOT NULL or CanBeNull:=False, this column accepts Nothing, as does Description.
    ''' </summary>
    <DataMember(Order:=5)> _
    <Column(Storage:="_Name", DbType:="VarChar(255)")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(value As String)
            If String.Equals(_Name, value) = False Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property

    <DataMember(Order:=6)> _
    <Column(Storage:="_Description", DbType:="VarChar(1024)")> _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(value As String)
            If String.Equals(_Description, value) = False Then
                Me.SendPropertyChanging()
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property

    <DataMember(Order:=7)> _
    <Column(Storage:="_ControlType", DbType:="TinyInt NOT NULL")> _
    Public Property ControlType() As Byte
        Get
            Return Me._ControlType
        End Get
        Set(value As Byte)
            If _ControlType <> value Then
                Me.SendPropertyChanging()
                Me._ControlType = value
                Me.SendPropertyChanged("ControlType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any string, including Nothing. Only the NOT NULL column constraint bounds
    ''' it, at 2048 characters.
    ''' </summary>
    <DataMember(Order:=8)> _
    <Column(Storage:="_Value", DbType:="VarChar(2048) NOT NULL", CanBeNull:=False)> _
    Public Property Value() As String
        Get
            Return Me._Value
        End Get
        Set(value As String)
            If String.Equals(_Value, value) = False Then
                Me.SendPropertyChanging()
                Me._Value = value
                Me.SendPropertyChanged("Value")
            End If
        End Set
    End Property

    <DataMember(Order:=9)> _
    <Column(Storage:="_ModifiedBy", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property ModifiedBy() As String
        Get
            Return Me._ModifiedBy
        End Get
        Set(value As String)
            If String.Equals(_ModifiedBy, value) = False Then
                Me.SendPropertyChanging()
                Me._ModifiedBy = value
                Me.SendPropertyChanged("ModifiedBy")
            End If
        End Set
    End Property

    <DataMember(Order:=10)> _
    <Column(Storage:="_CreatedBy", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property CreatedBy() As String
        Get
            Return Me._CreatedBy
        End Get
        Set(value As String)
            If String.Equals(_CreatedBy, value) = False Then
                Me.SendPropertyChanging()
                Me._CreatedBy = value
                Me.SendPropertyChanged("CreatedBy")
            End If
        End Set
    End Property

    <DataMember(Order:=11)> _
    <Column(Storage:="_ModifiedDate", DbType:="DateTime NOT NULL")> _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set(value As Date)
            If _ModifiedDate <> value Then
                Me.SendPropertyChanging()
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property

    <DataMember(Order:=12)> _
    <Column(Storage:="_TS", DbType:="DateTime NOT NULL")> _
    Public Property TS() As Date
        Get
            Return Me._TS
        End Get
        Set(value As Date)
            If _TS <> value Then
                Me.SendPropertyChanging()
                Me._TS = value
                Me.SendPropertyChanged("TS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The event's hidden backing field is checked so nothing is raised when no listener, such as a
    ''' DataContext tracker, is attached. Overridable lets subclasses extend the notification.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A fresh args object is created on each change so the property name reaches binding
    ''' listeners. With SettingID, for example, handlers receive "SettingID".
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

#End Region

#Region " Privates "

    ''' <summary>
    ''' Called by both the constructor and OnDeserializing, so anything placed here runs for new and
    ''' deserialized instances alike.
    ''' </summary>
    Private Sub Initialize()

    End Sub

    ''' <summary>
    ''' OnDeserializing makes the data contract serializer call this before member values are
    ''' restored. For deserialized instances, this is the only route to Initialize.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    <System.Runtime.Serialization.OnDeserializing()> _
    Public Sub OnDeserializing(context As System.Runtime.Serialization.StreamingContext)
        Me.Initialize()
    End Sub

#End Region

End Class
