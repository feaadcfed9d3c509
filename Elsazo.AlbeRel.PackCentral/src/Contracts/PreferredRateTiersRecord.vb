' Holds one tier row keyed by an ID the database assigns, with a name, account number,
' three-character entity, required minimum count, optional maximum count and active flag. Each
' value sits in a private field behind a property whose setter fires events only on a real change.
' The setters check no relation between values, so nothing here stops MinimumShipments from
' exceeding MaximumShipments.
Imports System.Data.Linq.Mapping
Imports System.Data
Imports System.ComponentModel
Imports System.Data.Linq

Namespace Contracts

    ''' <summary>
    ''' Each instance maps to one row of dbo.QuadetroGo_PreferredRateTiers. Setters raise
    ''' PropertyChanging before and PropertyChanged after a real change, so a DataContext can track
    ''' the record and save it.
    ''' </summary>
    <Table(Name:="dbo.QuadetroGo_PreferredRateTiers")>
    Public Class PreferredRateTiersRecord

        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' One shared args object with an empty property name serves every PropertyChanging event,
        ''' since that event only signals an upcoming change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Private _ID As Integer

        Private _TierName As String

        Private _TierAccountNumber As String

        Private _TierAccountEntity As String

        Private _MinimumShipments As Integer

        Private _MaximumShipments As Nullable(Of Integer)

        Private _Active As Boolean

        Public Sub New()
            MyBase.New()
        End Sub


        ''' <summary>
        ''' Because the column is an IDENTITY, a value set here before insert is not sent. After the
        ''' insert, AutoSync.OnInsert copies the database's new ID back into _ID, so the record can
        ''' be updated or deleted later.
        ''' </summary>
        <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)>
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set
                If ((Me._ID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        <Column(Storage:="_TierName", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)>
        Public Property TierName() As String
            Get
                Return Me._TierName
            End Get
            Set
                ' String.Equals accepts Nothing on both sides and is case-sensitive, so "Gold" to
                ' "gold" counts as a change.
                If (String.Equals(Me._TierName, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._TierName = value
                    Me.SendPropertyChanged("TierName")
                End If
            End Set
        End Property

        <Column(Storage:="_TierAccountNumber", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)>
        Public Property TierAccountNumber() As String
            Get
                Return Me._TierAccountNumber
            End Get
            Set
                If (String.Equals(Me._TierAccountNumber, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._TierAccountNumber = value
                    Me.SendPropertyChanged("TierAccountNumber")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Char(3) is fixed width, so "AB" is read back as "AB ", and reassigning "AB" then raises
        ''' both events.
        ''' </summary>
        <Column(Storage:="_TierAccountEntity", DbType:="Char(3) NOT NULL", CanBeNull:=False)>
        Public Property TierAccountEntity() As String
            Get
                Return Me._TierAccountEntity
            End Get
            Set
                If (String.Equals(Me._TierAccountEntity, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._TierAccountEntity = value
                    Me.SendPropertyChanged("TierAccountEntity")
                End If
            End Set
        End Property


        ''' <summary>
        ''' Required integer that starts at 0 on a new record.
        ''' </summary>
        <Column(Storage:="_MinimumShipments", DbType:="Int NOT NULL")>
        Public Property MinimumShipments() As Integer
            Get
                Return Me._MinimumShipments
            End Get
            Set
                If ((Me._MinimumShipments = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._MinimumShipments = value
                    Me.SendPropertyChanged("MinimumShipments")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nothing stores NULL. Nullable Equals treats empty against 5 as a change but empty
        ''' against empty as none.
        ''' </summary>
        <Column(Storage:="_MaximumShipments", DbType:="Int")>
        Public Property MaximumShipments() As Nullable(Of Integer)
            Get
                Return Me._MaximumShipments
            End Get
            Set
                If (Me._MaximumShipments.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._MaximumShipments = value
                    Me.SendPropertyChanged("MaximumShipments")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Bit maps to Boolean, and a new record starts as False.
        ''' </summary>
        <Column(Storage:="_Active", DbType:="Bit NOT NULL")>
        Public Property Active() As Boolean
            Get
                Return Me._Active
            End Get
            Set
                If ((Me._Active = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Active = value
                    Me.SendPropertyChanged("Active")
                End If
            End Set
        End Property

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


        ''' <summary>
        ''' An override must still raise this event before the field changes, or change tracking
        ''' loses the original value.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If (Not PropertyChangingEvent Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' The property name passed in reaches listeners unchanged, so it must match the property
        ''' exactly.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not PropertyChangedEvent Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

    End Class

End Namespace
