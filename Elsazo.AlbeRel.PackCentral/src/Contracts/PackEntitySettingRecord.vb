' Maps rows of dbo.Pack_EntitiesSettings to objects for LINQ to SQL, keyed by Sett_Entity, with
' columns for default account and page strings, a nullable pickup request type, four payment flags
' and a nullable TS date. Every setter follows the same order: compare with the stored field, and
' only on a real change raise PropertyChanging, write the field, then raise PropertyChanged with
' the property's name. Raising PropertyChanging before the write lets a listener capture the old
' state before it is overwritten. Because each Column names its Storage field, LINQ to SQL fills
' the fields directly when it loads rows, so loading raises none of these events.
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
Imports Elsazo.AlbeRel.PackCentral.Contracts.DataObjects

Namespace Contracts

    <Table(Name:="dbo.Pack_EntitiesSettings")>
    Public Class PackEntitySettingRecord
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Class variables"

        Private _Sett_Entity As String
        Private _Sett_DefCashAccount As String
        Private _Sett_PickupReqType As Nullable(Of Integer)
        Private _Sett_AllowPaymentShipperAcc As Boolean
        Private _Sett_AllowPaymentOtherAcc As Boolean
        Private _Sett_AllowPaymentCash As Boolean
        Private _Sett_AllowPaymentCreditCard As Boolean
        Private _TS As Nullable(Of Date)
        Private _Sett_DefLabelPage As String
        Private _Sett_DefAWBPage As String

#End Region

#Region "Entity columns definition"
        ''' <summary>
        ''' Primary key, stored as fixed-width Char(3) NOT NULL, so a shorter value read back from
        ''' the database arrives space-padded and then compares unequal to the unpadded string in
        ''' this setter.
        ''' </summary>
        <Column(Storage:="_Sett_Entity", DbType:="Char(3) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
        Public Property Sett_Entity() As String
            Get
                Return Me._Sett_Entity
            End Get
            Set(ByVal value As String)
                ' String.Equals compares ordinally and case-sensitively, so "abc" replacing "ABC"
                ' counts as a change and raises both events.
                If (String.Equals(Me._Sett_Entity, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Sett_Entity = value
                    Me.SendPropertyChanged("Sett_Entity")
                End If
            End Set
        End Property
        ''' <summary>
        ''' Nullable VarChar(20); the length limit is enforced only by the database column, not by
        ''' this setter.
        ''' </summary>
        <Column(Storage:="_Sett_DefCashAccount", DbType:="VarChar(20)")> _
        Public Property Sett_DefCashAccount() As String
            Get
                Return Me._Sett_DefCashAccount
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Sett_DefCashAccount, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Sett_DefCashAccount = value
                    Me.SendPropertyChanged("Sett_DefCashAccount")
                End If
            End Set
        End Property
        <Column(Storage:="_Sett_PickupReqType", DbType:="Int")> _
        Public Property Sett_PickupReqType() As Nullable(Of Integer)
            Get
                Return Me._Sett_PickupReqType
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Nullable.Equals treats Nothing as equal to Nothing but not to 0, so setting 0
                ' over Nothing raises both events, while setting Nothing over Nothing raises
                ' neither.
                If (Me._Sett_PickupReqType.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Sett_PickupReqType = value
                    Me.SendPropertyChanged("Sett_PickupReqType")
                End If
            End Set
        End Property
        ''' <summary>
        ''' A Boolean field cannot hold Nothing, so on a newly created object this flag and the
        ''' other three payment flags start as False until they are set.
        ''' </summary>
        <Column(Storage:="_Sett_AllowPaymentShipperAcc", DbType:="Bit NOT NULL")> _
        Public Property Sett_AllowPaymentShipperAcc() As Boolean
            Get
                Return Me._Sett_AllowPaymentShipperAcc
            End Get
            Set(ByVal value As Boolean)
                ' A plain <> comparison is enough here because neither side can be Nothing.
                If (Me._Sett_AllowPaymentShipperAcc <> value) Then
                    Me.SendPropertyChanging()
                    Me._Sett_AllowPaymentShipperAcc = value
                    Me.SendPropertyChanged("Sett_AllowPaymentShipperAcc")
                End If
            End Set
        End Property
        <Column(Storage:="_Sett_AllowPaymentOtherAcc", DbType:="Bit NOT NULL")> _
        Public Property Sett_AllowPaymentOtherAcc() As Boolean
            Get
                Return Me._Sett_AllowPaymentOtherAcc
            End Get
            Set(ByVal value As Boolean)
                If (Me._Sett_AllowPaymentOtherAcc <> value) Then
                    Me.SendPropertyChanging()
                    Me._Sett_AllowPaymentOtherAcc = value
                    Me.SendPropertyChanged("Sett_AllowPaymentOtherAcc")
                End If
            End Set
        End Property
        <Column(Storage:="_Sett_AllowPaymentCash", DbType:="Bit NOT NULL")> _
        Public Property Sett_AllowPaymentCash() As Boolean
            Get
                Return Me._Sett_AllowPaymentCash
            End Get
            Set(ByVal value As Boolean)
                If (Me._Sett_AllowPaymentCash <> value) Then
                    Me.SendPropertyChanging()
                    Me._Sett_AllowPaymentCash = value
                    Me.SendPropertyChanged("Sett_AllowPaymentCash")
                End If
            End Set
        End Property
        <Column(Storage:="_Sett_AllowPaymentCreditCard", DbType:="Bit NOT NULL")> _
        Public Property Sett_AllowPaymentCreditCard() As Boolean
            Get
                Return Me._Sett_AllowPaymentCreditCard
            End Get
            Set(ByVal value As Boolean)
                If (Me._Sett_AllowPaymentCreditCard <> value) Then
                    Me.SendPropertyChanging()
                    Me._Sett_AllowPaymentCreditCard = value
                    Me.SendPropertyChanged("Sett_AllowPaymentCreditCard")
                End If
            End Set
        End Property
        ''' <summary>
        ''' Two Date values with the same ticks compare equal, so reassigning an identical timestamp
        ''' raises no events.
        ''' </summary>
        <Column(Storage:="_TS", DbType:="DateTime")> _
        Public Property TS() As Nullable(Of Date)
            Get
                Return Me._TS
            End Get
            Set(ByVal value As Nullable(Of Date))
                If (Me._TS.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._TS = value
                    Me.SendPropertyChanged("TS")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable VarChar(100) string; as with the other string columns, the database enforces
        ''' the length.
        ''' </summary>
        <Column(Storage:="_Sett_DefLabelPage", DbType:="VarChar(100)")> _
        Public Property Sett_DefLabelPage() As String
            Get
                Return Me._Sett_DefLabelPage
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Sett_DefLabelPage, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Sett_DefLabelPage = value
                    Me.SendPropertyChanged("Sett_DefLabelPage")
                End If
            End Set
        End Property

        <Column(Storage:="_Sett_DefAWBPage", DbType:="VarChar(100)")> _
        Public Property Sett_DefAWBPage() As String
            Get
                Return Me._Sett_DefAWBPage
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Sett_DefAWBPage, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Sett_DefAWBPage = value
                    Me.SendPropertyChanged("Sett_DefAWBPage")
                End If
            End Set
        End Property


#End Region

#Region "Implementation of INotifyPropertyChanging and INotifyPropertyChanged"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' One shared instance with an empty property name is reused for every PropertyChanging
        ''' event, so listeners cannot tell from it which property is about to change; only
        ''' PropertyChanged carries the name.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
        ''' <summary>
        ''' PropertyChangingEvent is the hidden backing delegate of the event and is Nothing while
        ''' no handler is attached, so the event is raised only when someone listens.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                        ) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        ''' <summary>
        ''' Setters pass their own property names as string literals, so renaming a property also
        ''' requires updating the literal its setter passes here.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                        ) Then
                ' The arguments are created only after the handler check, so no object is
                ' allocated when nothing is subscribed.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region
    End Class

End Namespace
