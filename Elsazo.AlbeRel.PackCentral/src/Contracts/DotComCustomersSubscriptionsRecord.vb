' Maps each row of the dbo.DotCom_Customers_Subscriptions table onto an object for LINQ to SQL,
' with one property per column and the column's SQL type given in its Column attribute. Every
' setter follows one pattern. It compares the incoming value with the stored field, and only when
' they differ does it raise PropertyChanging, write the field, then raise PropertyChanged with the
' property's name. The two protected Send methods are the only places the events are raised, so a
' listener sees exactly one changing/changed pair per real change. Loading a row writes the
' private fields directly through Storage and raises nothing.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Contracts
    ''' <summary>
    ''' The Table name includes the schema, so queries through a DataContext target dbo explicitly
    ''' whatever the connection's default schema is.
    ''' </summary>
    <Table(name:="dbo.DotCom_Customers_Subscriptions")> _
    Public Class DotComCustomersSubscriptionsRecord
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Fields"
        ''' <summary>
        ''' Each field is named by the Storage setting of its property's Column attribute, and LINQ
        ''' to SQL reads and writes these fields directly when materialising or refreshing a row,
        ''' bypassing the setters and their notifications.
        ''' </summary>
        Private _ID As Integer
        Private _CustomerID As Guid
        Private _CountrySubscriptionPlanID As Integer
        Private _StartDate As Date
        Private _ExpiryDate As Date
        Private _AutoRenewal As Boolean
        Private _PromoCodeApplied As String
        Private _PaidAmount As Nullable(Of Decimal)
        Private _PaidAmountCurrency As String
        Private _Source As String
        Private _Active As Boolean
        Private _CancellationTS As Nullable(Of DateTime)
        Private _CancellationReason As String
        Private _TS As DateTime
        Private _RenewalAttempt As Nullable(Of Integer)
        Private _RenewalAttemptTS As Nullable(Of DateTime)
#End Region

#Region "Public Properties"
        ''' <summary>
        ''' Primary key.
        ''' </summary>
        ''' <value>Integer</value>
        ''' <returns>Integer</returns>
        <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Integer)
                ' Because the column is IsDbGenerated, the mapping leaves it out of INSERT
                ' statements, and AutoSync.OnInsert reads the identity back into _ID after insert,
                ' so a value set here beforehand is replaced by the database's.
                If ((Me._ID = value) _
                            = False) Then
                    ' Changing is raised before the field is written so a listener such as the
                    ' DataContext change tracker can still see the old value; swapping these lines
                    ' would hand it the new value instead.
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The GUID of the customer.
        ''' </summary>
        ''' <value>Guid</value>
        ''' <returns>Guid</returns>
        <Column(Storage:="_CustomerID", DbType:="UniqueIdentifier NOT NULL")> _
        Public Property CustomerID() As Guid
            Get
                Return Me._CustomerID
            End Get
            Set(ByVal value As Guid)
                ' Guid equality compares all sixteen bytes, so only a different customer
                ' identifier raises the events.
                If ((Me._CustomerID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._CustomerID = value
                    Me.SendPropertyChanged("CustomerID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The ID of the related subscription plan.
        ''' </summary>
        ''' <value>Integer</value>
        ''' <returns>Integer</returns>
        <Column(Storage:="_CountrySubscriptionPlanID", DbType:="Int NOT NULL")> _
        Public Property CountrySubscriptionPlanID() As Integer
            Get
                Return Me._CountrySubscriptionPlanID
            End Get
            Set(ByVal value As Integer)
                If ((Me._CountrySubscriptionPlanID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._CountrySubscriptionPlanID = value
                    Me.SendPropertyChanged("CountrySubscriptionPlanID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The start date of the subscription.
        ''' </summary>
        ''' <value>DateTime</value>
        ''' <returns>DateTime</returns>
        <Column(Storage:="_StartDate", DbType:="DateTime NOT NULL")> _
        Public Property StartDate() As Date
            Get
                Return Me._StartDate
            End Get
            Set(ByVal value As Date)
                ' DateTime.Compare looks only at ticks and ignores Kind, so replacing a Local
                ' value with a Utc value of the same ticks counts as unchanged, and neither the
                ' field nor its Kind is updated.
                If (DateTime.Compare(Me._StartDate, value) = 0) = False Then
                    Me.SendPropertyChanging()
                    Me._StartDate = value
                    Me.SendPropertyChanged("StartDate")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The expiry date of the subscription.
        ''' </summary>
        ''' <value>DateTime</value>
        ''' <returns>DateTime</returns>
        <Column(Storage:="_ExpiryDate", DbType:="DateTime NOT NULL")> _
        Public Property ExpiryDate() As Date
            Get
                Return Me._ExpiryDate
            End Get
            Set(ByVal value As Date)
                ' A Date that is never assigned keeps its default of DateTime.MinValue, which is
                ' below the lowest value a SQL Server DateTime column accepts, so StartDate and
                ' ExpiryDate need real values before an insert.
                If (DateTime.Compare(Me._ExpiryDate, value) = 0) = False Then
                    Me.SendPropertyChanging()
                    Me._ExpiryDate = value
                    Me.SendPropertyChanged("ExpiryDate")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Flag that indicates whether a subscription is set to be 
        ''' automatically renewed or not.
        ''' </summary>
        ''' <value>Boolean</value>
        ''' <returns>Boolean</returns>
        <Column(Storage:="_AutoRenewal", DbType:="Bit NOT NULL")> _
        Public Property AutoRenewal() As Boolean
            Get
                Return Me._AutoRenewal
            End Get
            Set(ByVal value As Boolean)
                ' The Boolean comparison means setting the same flag twice raises nothing the
                ' second time.
                If ((Me._AutoRenewal = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._AutoRenewal = value
                    Me.SendPropertyChanged("AutoRenewal")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Code of the promotion if any promotion was applied to this subscription .
        ''' </summary>
        ''' <value>PromoCodeApplied</value>
        ''' <returns>The code of the promotion if any promotion was applied to this subscription.</returns>
        <Column(Storage:="_PromoCodeApplied", DbType:="VarChar(50)")> _
        Public Property PromoCodeApplied() As String
            Get
                Return Me._PromoCodeApplied
            End Get
            Set(ByVal value As String)
                ' Shared String.Equals is ordinal, case-sensitive and null-safe: Nothing against
                ' Nothing is equal, but Nothing against "" is a change, and "promo" against
                ' "PROMO" is a change too.
                If (String.Equals(Me._PromoCodeApplied, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._PromoCodeApplied = value
                    Me.SendPropertyChanged("PromoCodeApplied")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The amount paid by the customer for the subscription.
        ''' </summary>
        ''' <value>Nullable(Of Decimal)</value>
        ''' <returns>Nullable(Of Decimal)</returns>
        <Column(Storage:="_PaidAmount", DbType:="Decimal(19, 4)")> _
        Public Property PaidAmount() As Nullable(Of Decimal)
            Get
                Return Me._PaidAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' Nullable(Of Decimal).Equals treats two Nothings as equal and Nothing against 0D
                ' as different; decimal equality ignores scale, so replacing 1.0 with 1.00 is not
                ' a change and the stored value keeps its one-digit scale.
                If (Me._PaidAmount.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._PaidAmount = value
                    Me.SendPropertyChanged("PaidAmount")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The currency of the amount paid by the customer for the subscription.
        ''' </summary>
        ''' <value>PaidAmountCurrency</value>
        ''' <returns>The code of the currency of the amount paid by the customer for the subscription.</returns>
        <Column(Storage:="_PaidAmountCurrency", DbType:="Char(3)")> _
        Public Property PaidAmountCurrency() As String
            Get
                Return Me._PaidAmountCurrency
            End Get
            Set(ByVal value As String)
                ' A Char(3) column pads shorter strings with spaces, so "EU" saved and read back
                ' becomes "EU " and, under this ordinal comparison, no longer equals "EU".
                If (String.Equals(Me._PaidAmountCurrency, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._PaidAmountCurrency = value
                    Me.SendPropertyChanged("PaidAmountCurrency")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The source of the subscription. Required.
        ''' </summary>
        ''' <value>String</value>
        ''' <returns>String</returns>
        <Column(Storage:="_Source", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
        Public Property Source() As String
            Get
                Return Me._Source
            End Get
            Set(ByVal value As String)
                ' CanBeNull:=False marks Source as non-nullable to the mapping, but this setter
                ' itself does not check for Nothing; the NOT NULL column is what rejects a missing
                ' value when changes are saved.
                If (String.Equals(Me._Source, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Source = value
                    Me.SendPropertyChanged("Source")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Flag that indicates whether a subscription is active or expired. 
        ''' </summary>
        ''' <value>Boolean</value>
        ''' <returns>Boolean</returns>
        <Column(Storage:="_Active", DbType:="Bit NOT NULL")> _
        Public Property Active() As Boolean
            Get
                Return Me._Active
            End Get
            Set(ByVal value As Boolean)
                ' Nothing in this class ties Active to ExpiryDate or CancellationTS, so code that
                ' cancels or expires a subscription has to set each of them itself.
                If ((Me._Active = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._Active = value
                    Me.SendPropertyChanged("Active")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The UTC date and time the subscription was cancelled.
        ''' </summary>
        ''' <value>Nullable(Of DateTime)</value>
        ''' <returns>Nullable(Of DateTime)</returns>
        <Column(Storage:="_CancellationTS", DbType:="DateTime")> _
        Public Property CancellationTS() As Nullable(Of DateTime)
            Get
                Return Me._CancellationTS
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' When both sides hold a value, Nullable.Equals falls through to DateTime.Equals,
                ' which, like Compare above, ignores Kind; Nothing differs from any value.
                If (Me._CancellationTS.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CancellationTS = value
                    Me.SendPropertyChanged("CancellationTS")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Reason why a subscription was cancelled.
        ''' </summary>
        ''' <value>CancellationReason</value>
        ''' <returns>The reason why a subscription was cancelled.</returns>
        <Column(Storage:="_CancellationReason", DbType:="NVarChar(512)")> _
        Public Property CancellationReason() As String
            Get
                Return Me._CancellationReason
            End Get
            Set(ByVal value As String)
                ' NVarChar stores Unicode text, unlike the VarChar columns above, and caps the
                ' reason at 512 characters; the setter does no length check of its own.
                If (String.Equals(Me._CancellationReason, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CancellationReason = value
                    Me.SendPropertyChanged("CancellationReason")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The date and time this record was last updated.  Usually the subscription
        ''' expiry date, and the date when renewal payment was successfully processed.
        ''' </summary>
        ''' <value>DateTime</value>
        ''' <returns>DateTime</returns>
        <Column(Storage:="_TS", DbType:="DateTime NOT NULL")> _
        Public Property TS() As Date
            Get
                Return Me._TS
            End Get
            Set(ByVal value As Date)
                ' The setter only stores what the caller passes; nothing in this class stamps TS,
                ' so callers must update it alongside the other fields they change.
                If (DateTime.Compare(Me._TS, value) = 0) = False Then
                    Me.SendPropertyChanging()
                    Me._TS = value
                    Me.SendPropertyChanged("TS")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Number of renewal attempts occurred in a previous business day
        ''' for this Subscription.
        ''' </summary>
        ''' <value>Nullable(Of Integer)</value>
        ''' <returns>Nullable(Of Integer)</returns>
        <Column(Storage:="_RenewalAttempt", DbType:="Int")> _
        Public Property RenewalAttempt() As Nullable(Of Integer)
            Get
                Return Me._RenewalAttempt
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Nothing and 0 are different here, so moving the counter from Nothing to 0 raises
                ' both events and marks the entity as changed.
                If (Me._RenewalAttempt.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RenewalAttempt = value
                    Me.SendPropertyChanged("RenewalAttempt")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Date time when the renewal attempt was executed.
        ''' </summary>
        ''' <value>Nullable(Of DateTime)</value>
        ''' <returns>Nullable(Of DateTime)</returns>
        <Column(Storage:="_RenewalAttemptTS", DbType:="DateTime")> _
        Public Property RenewalAttemptTS() As Nullable(Of DateTime)
            Get
                Return Me._RenewalAttemptTS
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                If (Me._RenewalAttemptTS.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RenewalAttemptTS = value
                    Me.SendPropertyChanged("RenewalAttemptTS")
                End If
            End Set
        End Property
#End Region

#Region "Events"
        ''' <summary>
        ''' VB generates hidden fields named PropertyChangingEvent and PropertyChangedEvent for
        ''' these events, and the Send methods test those fields before raising.
        ''' </summary>
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#End Region

#Region "Private Shared"
        ''' <summary>
        ''' One shared args instance with an empty name is reused for every PropertyChanging raise,
        ''' so listeners learn that this object is about to change but not which property; only
        ''' PropertyChanged carries the name.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "Protected Methods"
        ''' <summary>
        ''' Overridable so a subclass can extend or suppress notifications; every setter routes
        ''' through this method and SendPropertyChanged, in that order.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            ' Checking for handlers first means no PropertyChangedEventArgs is allocated when
            ' nobody is listening.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class
End Namespace
