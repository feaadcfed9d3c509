' Maps one row of dbo.Pack_Pickup to an object for LINQ to SQL, with one private field per column
' and a public property over each. Each Column attribute names its field as Storage, so when a
' DataContext loads a row it writes the fields directly and no events fire. When calling code
' later sets a property, the setter compares the old and new values. Only on a real change does it
' call SendPropertyChanging, store the value, then call SendPropertyChanged with the property's
' name. These two events let a listening DataContext find the records that changed and include
' them in the next submit.
Imports System.Data.Linq.Mapping
Imports System.Data
Imports System.ComponentModel
Imports System.Data.Linq

Namespace Contracts


    ''' <summary>
    ''' Binds the class to dbo.Pack_Pickup, the table a DataContext names in the SQL it generates
    ''' for reading, inserting, updating and deleting these records.
    ''' </summary>
    <Table(Name:="dbo.Pack_Pickup")>
    Public Class PackPickupRecord

        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' One shared instance serves every PropertyChanging event of every record. Its property
        ''' name is empty because the event only signals that some value is about to change, so no
        ''' new object is built per change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        ''' <summary>
        ''' Backs the primary key, which is not marked as database-generated, so the caller must
        ''' supply a unique value before insert.
        ''' </summary>
        Private _Pickup_ID As Integer

        Private _Pickup_Entity As String

        Private ____Pickup_CollectionGUID As Nullable(Of Guid)

        Private _Pickup_Company As String

        Private _Pickup_Address1 As String

        Private _Pickup_Address2 As String

        Private _Pickup_Address3 As String

        Private _Pickup_City As String

        Private _Pickup_Zip As String

        Private _Pickup_State As String

        Private _Pickup_Country As String

        Private _Pickup_Phone As String

        Private _Pickup_Fax As String

        Private _Pickup_Contact As String

        Private _Pickup_Mobile As String

        Private _Pickup_Email As String

        Private _Pickup_Date As Nullable(Of Date)

        Private _Pickup_Area As String

        Private _Pickup_Time As Nullable(Of Date)

        Private _Closure_Time As Nullable(Of Date)

        Private _CollectionRef As String

        ''' <summary>
        ''' A plain Date, not nullable, so unlike the other date fields it cannot stand for NULL.
        ''' </summary>
        Private _TS As Date

        ''' <summary>
        ''' Byte matches the TinyInt column, so stored values run from 0 to 255, and Nothing stands
        ''' for NULL.
        ''' </summary>
        Private _SourceID As Nullable(Of Byte)

        Private _CollectAmount As Nullable(Of Decimal)

        Private _CollectCurrency As String

        Private _Comments As String

        Private _Reference As String

        Private _Reference2 As String

        Private _Pickup_AccountNumber As String

        Private _Pickup_Vehicle As String

        Private _Pickup_AccountEntity As String

        Private _Pickup_Location As String

        ''' <summary>
        ''' Sets nothing beyond the type defaults: strings are Nothing, nullable fields hold no
        ''' value, Pickup_ID is 0 and TS is Date.MinValue.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Storage points LINQ to SQL at the field, so loading a row bypasses this setter. As
        ''' primary key, this value is what identifies the row when the record is updated or
        ''' deleted.
        ''' </summary>
        <Column(Storage:="_Pickup_ID", DbType:="Int NOT NULL", IsPrimaryKey:=True)>
        Public Property Pickup_ID() As Integer
            Get
                Return Me._Pickup_ID
            End Get
            Set
                ' Integers compare with =, so assigning the number already held raises no events
                ' and leaves the record looking unchanged.
                If ((Me._Pickup_ID = value) = False) Then
                    ' The changing event must come before the field is overwritten, because a
                    ' tracker listening for it can still read the old value at that moment.
                    ' Swapping the two steps would let it capture the new value as the original.
                    Me.SendPropertyChanging()
                    Me._Pickup_ID = value
                    Me.SendPropertyChanged("Pickup_ID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Char(3) is fixed width, so a shorter value comes back padded with spaces: "AB" is read
        ''' back as "AB ", and assigning "AB" again then counts as a change.
        ''' </summary>
        <Column(Storage:="_Pickup_Entity", DbType:="Char(3)")>
        Public Property Pickup_Entity() As String
            Get
                Return Me._Pickup_Entity
            End Get
            Set
                ' The shared String.Equals overload accepts Nothing on either side. Nothing
                ' against Nothing is no change, but Nothing against "" is one. The comparison is
                ' ordinal and case-sensitive, so replacing "abc" with "ABC" raises both events.
                If (String.Equals(Me._Pickup_Entity, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Entity = value
                    Me.SendPropertyChanged("Pickup_Entity")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The column name is given in brackets so generated SQL quotes it. Storage must match the
        ''' field name exactly, and the field has one more leading underscore than the property.
        ''' </summary>
        <Column(Name:="[___Pickup_CollectionGUID]", Storage:="____Pickup_CollectionGUID", DbType:="UniqueIdentifier")>
        Public Property ___Pickup_CollectionGUID() As Nullable(Of Guid)
            Get
                Return Me.____Pickup_CollectionGUID
            End Get
            Set
                ' Nullable Equals treats two empty values as equal, an empty and a set value as
                ' different, and two set values as equal only when the Guids match.
                If (Me.____Pickup_CollectionGUID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.____Pickup_CollectionGUID = value
                    Me.SendPropertyChanged("___Pickup_CollectionGUID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CanBeNull:=False and NOT NULL make this column required, as are Pickup_Address1 and
        ''' Pickup_Contact. The setter still accepts Nothing, so a value must be assigned before
        ''' insert or the database refuses the row.
        ''' </summary>
        <Column(Storage:="_Pickup_Company", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False)>
        Public Property Pickup_Company() As String
            Get
                Return Me._Pickup_Company
            End Get
            Set
                If (String.Equals(Me._Pickup_Company, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Company = value
                    Me.SendPropertyChanged("Pickup_Company")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Address1", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False)>
        Public Property Pickup_Address1() As String
            Get
                Return Me._Pickup_Address1
            End Get
            Set
                If (String.Equals(Me._Pickup_Address1, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Address1 = value
                    Me.SendPropertyChanged("Pickup_Address1")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The declared length of 100 is not checked here. A longer string is only refused when the
        ''' database receives it.
        ''' </summary>
        <Column(Storage:="_Pickup_Address2", DbType:="NVarChar(100)")>
        Public Property Pickup_Address2() As String
            Get
                Return Me._Pickup_Address2
            End Get
            Set
                If (String.equals(Me._Pickup_Address2, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Address2 = value
                    Me.SendPropertyChanged("Pickup_Address2")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Address3", DbType:="NVarChar(100)")>
        Public Property Pickup_Address3() As String
            Get
                Return Me._Pickup_Address3
            End Get
            Set
                If (String.equals(Me._Pickup_Address3, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Address3 = value
                    Me.SendPropertyChanged("Pickup_Address3")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Unlike the NVarChar columns above, VarChar stores code-page text, so characters outside
        ''' the database's code page may not survive a save and reload.
        ''' </summary>
        <Column(Storage:="_Pickup_City", DbType:="VarChar(25)")>
        Public Property Pickup_City() As String
            Get
                Return Me._Pickup_City
            End Get
            Set
                If (String.equals(Me._Pickup_City, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_City = value
                    Me.SendPropertyChanged("Pickup_City")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Zip", DbType:="VarChar(10)")>
        Public Property Pickup_Zip() As String
            Get
                Return Me._Pickup_Zip
            End Get
            Set
                If (String.equals(Me._Pickup_Zip, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Zip = value
                    Me.SendPropertyChanged("Pickup_Zip")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_State", DbType:="VarChar(25)")>
        Public Property Pickup_State() As String
            Get
                Return Me._Pickup_State
            End Get
            Set
                If (String.equals(Me._Pickup_State, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_State = value
                    Me.SendPropertyChanged("Pickup_State")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Char(2) pads like Pickup_Entity: "X" is read back as "X ", which no longer equals "X" in
        ''' the setter's comparison.
        ''' </summary>
        <Column(Storage:="_Pickup_Country", DbType:="Char(2)")>
        Public Property Pickup_Country() As String
            Get
                Return Me._Pickup_Country
            End Get
            Set
                If (String.equals(Me._Pickup_Country, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Country = value
                    Me.SendPropertyChanged("Pickup_Country")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Phone", DbType:="VarChar(25)")>
        Public Property Pickup_Phone() As String
            Get
                Return Me._Pickup_Phone
            End Get
            Set
                If (String.equals(Me._Pickup_Phone, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Phone = value
                    Me.SendPropertyChanged("Pickup_Phone")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Fax", DbType:="VarChar(25)")>
        Public Property Pickup_Fax() As String
            Get
                Return Me._Pickup_Fax
            End Get
            Set
                If (String.equals(Me._Pickup_Fax, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Fax = value
                    Me.SendPropertyChanged("Pickup_Fax")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Contact", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False)>
        Public Property Pickup_Contact() As String
            Get
                Return Me._Pickup_Contact
            End Get
            Set
                If (String.Equals(Me._Pickup_Contact, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Contact = value
                    Me.SendPropertyChanged("Pickup_Contact")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Mobile", DbType:="VarChar(25)")>
        Public Property Pickup_Mobile() As String
            Get
                Return Me._Pickup_Mobile
            End Get
            Set
                If (String.equals(Me._Pickup_Mobile, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Mobile = value
                    Me.SendPropertyChanged("Pickup_Mobile")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Email", DbType:="VarChar(100)")>
        Public Property Pickup_Email() As String
            Get
                Return Me._Pickup_Email
            End Get
            Set
                If (String.equals(Me._Pickup_Email, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Email = value
                    Me.SendPropertyChanged("Pickup_Email")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable dates compare by ticks only, so two values with the same clock time but a
        ''' different DateTimeKind count as equal and raise no events.
        ''' </summary>
        <Column(Storage:="_Pickup_Date", DbType:="DateTime")>
        Public Property Pickup_Date() As Nullable(Of Date)
            Get
                Return Me._Pickup_Date
            End Get
            Set
                If (Me._Pickup_Date.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Date = value
                    Me.SendPropertyChanged("Pickup_Date")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Area", DbType:="NVarChar(50)")>
        Public Property Pickup_Area() As String
            Get
                Return Me._Pickup_Area
            End Get
            Set
                If (String.Equals(Me._Pickup_Area, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Area = value
                    Me.SendPropertyChanged("Pickup_Area")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Time", DbType:="DateTime")>
        Public Property Pickup_Time() As Nullable(Of Date)
            Get
                Return Me._Pickup_Time
            End Get
            Set
                If (Me._Pickup_Time.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Time = value
                    Me.SendPropertyChanged("Pickup_Time")
                End If
            End Set
        End Property

        <Column(Storage:="_Closure_Time", DbType:="DateTime")>
        Public Property Closure_Time() As Nullable(Of Date)
            Get
                Return Me._Closure_Time
            End Get
            Set
                If (Me._Closure_Time.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Closure_Time = value
                    Me.SendPropertyChanged("Closure_Time")
                End If
            End Set
        End Property

        <Column(Storage:="_CollectionRef", DbType:="VarChar(8)")>
        Public Property CollectionRef() As String
            Get
                Return Me._CollectionRef
            End Get
            Set
                If (String.equals(Me._CollectionRef, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CollectionRef = value
                    Me.SendPropertyChanged("CollectionRef")
                End If
            End Set
        End Property

        ''' <summary>
        ''' TS starts at Date.MinValue, which is earlier than SQL Server's DateTime type can hold,
        ''' so TS must be set before the record is inserted.
        ''' </summary>
        <Column(Storage:="_TS", DbType:="DateTime NOT NULL")>
        Public Property TS() As Date
            Get
                Return Me._TS
            End Get
            Set
                ' Date = compares ticks, so the same instant with a different Kind is not treated
                ' as a change.
                If ((Me._TS = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._TS = value
                    Me.SendPropertyChanged("TS")
                End If
            End Set
        End Property

        <Column(Storage:="_SourceID", DbType:="TinyInt")>
        Public Property SourceID() As Nullable(Of Byte)
            Get
                Return Me._SourceID
            End Get
            Set
                If (Me._SourceID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._SourceID = value
                    Me.SendPropertyChanged("SourceID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The column keeps at most four decimal places.
        ''' </summary>
        <Column(Storage:="_CollectAmount", DbType:="Decimal(19,4)")>
        Public Property CollectAmount() As Nullable(Of Decimal)
            Get
                Return Me._CollectAmount
            End Get
            Set
                ' Decimal.Equals compares numeric value, so replacing 1.5 with 1.50 raises no
                ' events even though the scale differs.
                If (Me._CollectAmount.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CollectAmount = value
                    Me.SendPropertyChanged("CollectAmount")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Fixed-width Char(3), so a short currency code is padded when read back, as described for
        ''' Pickup_Entity.
        ''' </summary>
        <Column(Storage:="_CollectCurrency", DbType:="Char(3)")>
        Public Property CollectCurrency() As String
            Get
                Return Me._CollectCurrency
            End Get
            Set
                If (String.equals(Me._CollectCurrency, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._CollectCurrency = value
                    Me.SendPropertyChanged("CollectCurrency")
                End If
            End Set
        End Property

        ''' <summary>
        ''' NVarChar(MAX) declares no fixed length, so unlike the other string columns there is no
        ''' declared limit for the database to enforce.
        ''' </summary>
        <Column(Storage:="_Comments", DbType:="NVarChar(MAX)")>
        Public Property Comments() As String
            Get
                Return Me._Comments
            End Get
            Set
                If (String.equals(Me._Comments, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Comments = value
                    Me.SendPropertyChanged("Comments")
                End If
            End Set
        End Property

        <Column(Storage:="_Reference", DbType:="NVarChar(255)")>
        Public Property Reference() As String
            Get
                Return Me._Reference
            End Get
            Set
                If (String.equals(Me._Reference, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Reference = value
                    Me.SendPropertyChanged("Reference")
                End If
            End Set
        End Property

        <Column(Storage:="_Reference2", DbType:="NVarChar(255)")>
        Public Property Reference2() As String
            Get
                Return Me._Reference2
            End Get
            Set
                If (String.Equals(Me._Reference2, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Reference2 = value
                    Me.SendPropertyChanged("Reference2")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_AccountNumber", DbType:="VarChar(50)")>
        Public Property Pickup_AccountNumber() As String
            Get
                Return Me._Pickup_AccountNumber
            End Get
            Set
                If (String.equals(Me._Pickup_AccountNumber, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_AccountNumber = value
                    Me.SendPropertyChanged("Pickup_AccountNumber")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Vehicle", DbType:="VarChar(50)")>
        Public Property Pickup_Vehicle() As String
            Get
                Return Me._Pickup_Vehicle
            End Get
            Set
                If (String.equals(Me._Pickup_Vehicle, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Vehicle = value
                    Me.SendPropertyChanged("Pickup_Vehicle")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Unlike Pickup_Entity's Char(3), this is VarChar(3), so short values come back without
        ''' trailing spaces.
        ''' </summary>
        <Column(Storage:="_Pickup_AccountEntity", DbType:="VarChar(3)")>
        Public Property Pickup_AccountEntity() As String
            Get
                Return Me._Pickup_AccountEntity
            End Get
            Set
                If (String.equals(Me._Pickup_AccountEntity, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_AccountEntity = value
                    Me.SendPropertyChanged("Pickup_AccountEntity")
                End If
            End Set
        End Property

        <Column(Storage:="_Pickup_Location", DbType:="VarChar(50)")>
        Public Property Pickup_Location() As String
            Get
                Return Me._Pickup_Location
            End Get
            Set
                If (String.Equals(Me._Pickup_Location, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pickup_Location = value
                    Me.SendPropertyChanged("Pickup_Location")
                End If
            End Set
        End Property

        ''' <summary>
        ''' LINQ to SQL subscribes to both events on records it tracks. Because the class raises
        ''' PropertyChanging, the tracker can keep an original copy of only those records that
        ''' actually change.
        ''' </summary>
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' PropertyChangingEvent is the hidden field Visual Basic creates for the event, and
        ''' checking it skips raising when no one listens. An override must still raise the event,
        ''' or a tracking DataContext misses the edit.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If (Not PropertyChangingEvent Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' A fresh args object per call carries the property name, so the string each setter passes
        ''' must match its property's name exactly for listeners that react to one property.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not PropertyChangedEvent Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

    End Class


End Namespace
