' Maps two SQL Server tables onto LINQ to SQL entity classes: a per-user registration profile
' holding shipping and printing defaults, and one row of dimensions for a waybill item. Each
' Column attribute names a private Storage field, which LINQ to SQL reads and writes directly when
' it loads rows, so setters run only for changes made in code. Every setter follows the same
' order: compare with the stored value, raise PropertyChanging, write the field, then raise
' PropertyChanged with the property's name. The DataContext listens to these events to learn which
' entities changed before SubmitChanges. Identity keys come from the database and are copied back
' into the object after an insert.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Data.SqlClient

Namespace Contracts
#Region "Linq class to Table mappings"
    ''' <summary>
    ''' Each instance stands for one row of dbo.Pack_RegistrationsProfiles. Columns whose names
    ''' begin with two underscores are mapped with an explicit bracketed Name, so the quoted
    ''' identifier is sent to SQL as written.
    ''' </summary>
    <Table(Name:="dbo.Pack_RegistrationsProfiles")> _
    Public Class PackRegistrationProfileRecord
        Implements INotifyPropertyChanged, INotifyPropertyChanging


        ''' <summary>
        ''' Filled by the database on insert; code that builds a new profile has no need to set it.
        ''' </summary>
        Private _RegP_ID As Integer
        ''' <summary>
        ''' A non-nullable Guid, matching its NOT NULL column, so it always carries a value even
        ''' before it is set.
        ''' </summary>
        Private _RegP_PackRegGUID As System.Guid
        ''' <summary>
        ''' Nullable fields like this one match columns declared without NOT NULL, so Nothing is
        ''' saved as SQL NULL.
        ''' </summary>
        Private _RegP_UserRegGUID As Global.System.Nullable(Of System.Guid)
        ''' <summary>
        ''' A plain String can hold Nothing, but its column is NOT NULL with CanBeNull False, so a
        ''' value must be set before the row is inserted.
        ''' </summary>
        Private _RegP_UserEmail As String
        Private _RegP_Admin As Global.System.Nullable(Of Boolean)
        ''' <summary>
        ''' The three-underscore fields back the two-underscore properties. Each name must match its
        ''' Storage string exactly, because LINQ to SQL finds the field by that name at runtime;
        ''' renaming one side alone breaks the mapping.
        ''' </summary>
        Private ___RegP_LastActivity As Global.System.Nullable(Of Date)
        Private ___RegP_Enabled As Global.System.Nullable(Of Boolean)
        Private ___RegP_DefShipperID As Global.System.Nullable(Of Integer)
        Private ___RegP_DefPickupID As Global.System.Nullable(Of Integer)
        ''' <summary>
        ''' The setters do not check text length; the VarChar sizes in DbType only describe the
        ''' column the value is written to.
        ''' </summary>
        Private ___RegP_DefWeightUnit As String
        Private ___RegP_DefLengthUnit As String
        Private ___RegP_DefCurrency As String
        Private ___RegP_DefProductGroup As String
        Private ___RegP_DefProductType As String
        Private ___RegP_DefPaymentMethod As String
        Private ___RegP_PrinterType As String
        Private ___RegP_DefPickupOption As String
        Private ___RegP_PreviewBeforePrinting As Global.System.Nullable(Of Boolean)
        Private ___RegP_PromptForCommInv As Global.System.Nullable(Of Boolean)
        Private ___RegP_PromptForPending As Global.System.Nullable(Of Boolean)
        Private ___RegP_PromptForManifest As Global.System.Nullable(Of Boolean)
        Private ___RegP_CreatedDate As Global.System.Nullable(Of Date)
        Private ___RegP_ModifiedDate As Global.System.Nullable(Of Date)
        Private ___RegP_DefPickupLocation As String
        ''' <summary>
        ''' The two pickup time fields map to SmallDateTime columns but are held as full Date values
        ''' here.
        ''' </summary>
        Private ___RegP_DefPickupReadyTime As Global.System.Nullable(Of Date)
        Private ___RegP_DefPickupLatestTime As Global.System.Nullable(Of Date)



#Region " INotifyPropertyChanging "

        ''' <summary>
        ''' Raised just before any mapped field changes, so a listener such as the DataContext can
        ''' capture the entity's state before the edit.
        ''' </summary>
        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        ''' <summary>
        ''' Every setter calls this before writing its field. It always passes the shared args
        ''' object, so listeners learn that something on this entity will change but not which
        ''' property.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the delegate field Visual Basic creates for the event; the
            ' event is raised only when at least one handler is attached.
            If ((Not (Me.PropertyChangingEvent) Is Nothing)) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' Built once with String.Empty as the name and shared by every instance and every setter,
        ''' so no args object is allocated per change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

        ''' <summary>
        ''' Raised after a field has been written, with the property name, for binding and change
        ''' tracking.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Unlike the changing event, this creates a new args object on each call, because each one
        ''' carries the name of the property that changed.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If ((Not (Me.PropertyChangedEvent) Is Nothing)) Then
                ' The name comes from a string literal in each setter, so renaming a property also
                ' means changing that literal to keep listeners in step.
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub




        ''' <summary>
        ''' Identity primary key: IsDbGenerated means the database chooses the value, and
        ''' AutoSync.OnInsert makes the DataContext read the new value back into _RegP_ID after the
        ''' insert.
        ''' </summary>
        <Column(Storage:="_RegP_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY",
            IsPrimaryKey:=True, IsDbGenerated:=True)>
        Public Property RegP_ID() As Integer
            Get
                Return Me._RegP_ID
            End Get
            Set(ByVal value As Integer)
                ' Events are raised and the field written only when the value really differs.
                ' Setting RegP_ID from 5 to 5 does nothing; 5 to 6 raises both events.
                If ((Me._RegP_ID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RegP_ID = value
                    Me.SendPropertyChanged("RegP_ID")
                End If
            End Set
        End Property

        <Column(Storage:="_RegP_PackRegGUID", DbType:="UniqueIdentifier NOT NULL")>
        Public Property RegP_PackRegGUID() As System.Guid
            Get
                Return Me._RegP_PackRegGUID
            End Get
            Set(ByVal value As System.Guid)
                ' Guid equality compares all of the bytes, so only a different identifier counts
                ' as a change.
                If ((Me._RegP_PackRegGUID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RegP_PackRegGUID = value
                    Me.SendPropertyChanged("RegP_PackRegGUID")
                End If
            End Set
        End Property

        <Column(Storage:="_RegP_UserRegGUID", DbType:="UniqueIdentifier")>
        Public Property RegP_UserRegGUID() As Global.System.Nullable(Of System.Guid)
            Get
                Return Me._RegP_UserRegGUID
            End Get
            Set(ByVal value As Global.System.Nullable(Of System.Guid))
                ' Nullable.Equals treats two Nothing values as equal and Nothing versus a value as
                ' unequal. Going from Nothing to Nothing raises nothing; going from Nothing to a
                ' Guid raises both events.
                If (Me._RegP_UserRegGUID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RegP_UserRegGUID = value
                    Me.SendPropertyChanged("RegP_UserRegGUID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Mapped as required text of at most 100 characters.
        ''' </summary>
        <Column(Storage:="_RegP_UserEmail", DbType:="VarChar(100) NOT NULL", CanBeNull:=False)>
        Public Property RegP_UserEmail() As String
            Get
                Return Me._RegP_UserEmail
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._RegP_UserEmail, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RegP_UserEmail = value
                    Me.SendPropertyChanged("RegP_UserEmail")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable Boolean, so three states are stored: True, False and NULL.
        ''' </summary>
        <Column(Storage:="_RegP_Admin", DbType:="Bit")>
        Public Property RegP_Admin() As Global.System.Nullable(Of Boolean)
            Get
                Return Me._RegP_Admin
            End Get
            Set(ByVal value As Global.System.Nullable(Of Boolean))
                ' Nothing to False counts as a change here, because Nothing and False are not
                ' equal under Nullable.Equals.
                If (Me._RegP_Admin.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RegP_Admin = value
                    Me.SendPropertyChanged("RegP_Admin")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The bracketed Name matches the column's two-underscore identifier, while Storage points
        ''' at the three-underscore field.
        ''' </summary>
        <Column(Name:="[__RegP_LastActivity]", Storage:="___RegP_LastActivity", DbType:="DateTime")>
        Public Property __RegP_LastActivity() As Global.System.Nullable(Of Date)
            Get
                Return Me.___RegP_LastActivity
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                If (Me.___RegP_LastActivity.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_LastActivity = value
                    ' The reported name keeps the leading underscores, so it matches the property
                    ' name exactly for listeners that look it up.
                    Me.SendPropertyChanged("__RegP_LastActivity")
                End If
            End Set
        End Property

        <Column(Name:="[__RegP_Enabled]", Storage:="___RegP_Enabled", DbType:="Bit")>
        Public Property __RegP_Enabled() As Global.System.Nullable(Of Boolean)
            Get
                Return Me.___RegP_Enabled
            End Get
            Set(ByVal value As Global.System.Nullable(Of Boolean))
                If (Me.___RegP_Enabled.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_Enabled = value
                    Me.SendPropertyChanged("__RegP_Enabled")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The default shipper is held only as a nullable integer id; no association to another
        ''' entity is mapped in this class.
        ''' </summary>
        <Column(Name:="[__RegP_DefShipperID]", Storage:="___RegP_DefShipperID", DbType:="Int")>
        Public Property __RegP_DefShipperID() As Global.System.Nullable(Of Integer)
            Get
                Return Me.___RegP_DefShipperID
            End Get
            Set(ByVal value As Global.System.Nullable(Of Integer))
                ' Going from 3 to Nothing, or from Nothing to 3, is a change; 3 to 3 is not.
                If (Me.___RegP_DefShipperID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefShipperID = value
                    Me.SendPropertyChanged("__RegP_DefShipperID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same nullable id pattern as the default shipper, here for the default pickup.
        ''' </summary>
        <Column(Name:="[__RegP_DefPickupID]", Storage:="___RegP_DefPickupID", DbType:="Int")>
        Public Property __RegP_DefPickupID() As Global.System.Nullable(Of Integer)
            Get
                Return Me.___RegP_DefPickupID
            End Get
            Set(ByVal value As Global.System.Nullable(Of Integer))
                If (Me.___RegP_DefPickupID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefPickupID = value
                    Me.SendPropertyChanged("__RegP_DefPickupID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Unit codes are limited to five characters by the column type.
        ''' </summary>
        <Column(Name:="[__RegP_DefWeightUnit]", Storage:="___RegP_DefWeightUnit", DbType:="VarChar(5)")>
        Public Property __RegP_DefWeightUnit() As String
            Get
                Return Me.___RegP_DefWeightUnit
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefWeightUnit, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefWeightUnit = value
                    Me.SendPropertyChanged("__RegP_DefWeightUnit")
                End If
            End Set
        End Property

        <Column(Name:="[__RegP_DefLengthUnit]", Storage:="___RegP_DefLengthUnit", DbType:="VarChar(5)")>
        Public Property __RegP_DefLengthUnit() As String
            Get
                Return Me.___RegP_DefLengthUnit
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefLengthUnit, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefLengthUnit = value
                    Me.SendPropertyChanged("__RegP_DefLengthUnit")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Char(3) is fixed length in SQL Server, so a shorter value such as "US" may come back
        ''' padded to "US " when reloaded. String.Equals then counts that padded value as different
        ''' from "US".
        ''' </summary>
        <Column(Name:="[__RegP_DefCurrency]", Storage:="___RegP_DefCurrency", DbType:="Char(3)")>
        Public Property __RegP_DefCurrency() As String
            Get
                Return Me.___RegP_DefCurrency
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefCurrency, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefCurrency = value
                    Me.SendPropertyChanged("__RegP_DefCurrency")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Also Char(3), so the same trailing-space padding applies when values are read back.
        ''' </summary>
        <Column(Name:="[__RegP_DefProductGroup]", Storage:="___RegP_DefProductGroup", DbType:="Char(3)")>
        Public Property __RegP_DefProductGroup() As String
            Get
                Return Me.___RegP_DefProductGroup
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefProductGroup, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefProductGroup = value
                    Me.SendPropertyChanged("__RegP_DefProductGroup")
                End If
            End Set
        End Property

        <Column(Name:="[__RegP_DefProductType]", Storage:="___RegP_DefProductType", DbType:="VarChar(5)")>
        Public Property __RegP_DefProductType() As String
            Get
                Return Me.___RegP_DefProductType
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefProductType, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefProductType = value
                    Me.SendPropertyChanged("__RegP_DefProductType")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Up to fifteen characters; the setter stores whatever text it is given.
        ''' </summary>
        <Column(Name:="[__RegP_DefPaymentMethod]", Storage:="___RegP_DefPaymentMethod", DbType:="VarChar(15)")>
        Public Property __RegP_DefPaymentMethod() As String
            Get
                Return Me.___RegP_DefPaymentMethod
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefPaymentMethod, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefPaymentMethod = value
                    Me.SendPropertyChanged("__RegP_DefPaymentMethod")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Printer type is free text up to fifty characters in the column.
        ''' </summary>
        <Column(Name:="[__RegP_PrinterType]", Storage:="___RegP_PrinterType", DbType:="VarChar(50)")>
        Public Property __RegP_PrinterType() As String
            Get
                Return Me.___RegP_PrinterType
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_PrinterType, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_PrinterType = value
                    Me.SendPropertyChanged("__RegP_PrinterType")
                End If
            End Set
        End Property

        <Column(Name:="[__RegP_DefPickupOption]", Storage:="___RegP_DefPickupOption", DbType:="VarChar(50)")>
        Public Property __RegP_DefPickupOption() As String
            Get
                Return Me.___RegP_DefPickupOption
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefPickupOption, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefPickupOption = value
                    Me.SendPropertyChanged("__RegP_DefPickupOption")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The Bit flags below are nullable, so NULL is a third state distinct from False.
        ''' </summary>
        <Column(Name:="[__RegP_PreviewBeforePrinting]", Storage:="___RegP_PreviewBeforePrinting", DbType:="Bit")>
        Public Property __RegP_PreviewBeforePrinting() As Global.System.Nullable(Of Boolean)
            Get
                Return Me.___RegP_PreviewBeforePrinting
            End Get
            Set(ByVal value As Global.System.Nullable(Of Boolean))
                If (Me.___RegP_PreviewBeforePrinting.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_PreviewBeforePrinting = value
                    Me.SendPropertyChanged("__RegP_PreviewBeforePrinting")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same tri-state comparison as the other nullable Boolean flags.
        ''' </summary>
        <Column(Name:="[__RegP_PromptForCommInv]", Storage:="___RegP_PromptForCommInv", DbType:="Bit")>
        Public Property __RegP_PromptForCommInv() As Global.System.Nullable(Of Boolean)
            Get
                Return Me.___RegP_PromptForCommInv
            End Get
            Set(ByVal value As Global.System.Nullable(Of Boolean))
                If (Me.___RegP_PromptForCommInv.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_PromptForCommInv = value
                    Me.SendPropertyChanged("__RegP_PromptForCommInv")
                End If
            End Set
        End Property

        <Column(Name:="[__RegP_PromptForPending]", Storage:="___RegP_PromptForPending", DbType:="Bit")>
        Public Property __RegP_PromptForPending() As Global.System.Nullable(Of Boolean)
            Get
                Return Me.___RegP_PromptForPending
            End Get
            Set(ByVal value As Global.System.Nullable(Of Boolean))
                If (Me.___RegP_PromptForPending.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_PromptForPending = value
                    Me.SendPropertyChanged("__RegP_PromptForPending")
                End If
            End Set
        End Property

        <Column(Name:="[__RegP_PromptForManifest]", Storage:="___RegP_PromptForManifest", DbType:="Bit")>
        Public Property __RegP_PromptForManifest() As Global.System.Nullable(Of Boolean)
            Get
                Return Me.___RegP_PromptForManifest
            End Get
            Set(ByVal value As Global.System.Nullable(Of Boolean))
                If (Me.___RegP_PromptForManifest.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_PromptForManifest = value
                    Me.SendPropertyChanged("__RegP_PromptForManifest")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This class never fills the created and modified dates itself; callers set them like any
        ''' other property.
        ''' </summary>
        <Column(Name:="[__RegP_CreatedDate]", Storage:="___RegP_CreatedDate", DbType:="DateTime")>
        Public Property __RegP_CreatedDate() As Global.System.Nullable(Of Date)
            Get
                Return Me.___RegP_CreatedDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                If (Me.___RegP_CreatedDate.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_CreatedDate = value
                    Me.SendPropertyChanged("__RegP_CreatedDate")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Holds whatever value code assigns; nothing here updates it automatically when other
        ''' properties change.
        ''' </summary>
        <Column(Name:="[__RegP_ModifiedDate]", Storage:="___RegP_ModifiedDate", DbType:="DateTime")>
        Public Property __RegP_ModifiedDate() As Global.System.Nullable(Of Date)
            Get
                Return Me.___RegP_ModifiedDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                If (Me.___RegP_ModifiedDate.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_ModifiedDate = value
                    Me.SendPropertyChanged("__RegP_ModifiedDate")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Free-text pickup location of at most fifty characters.
        ''' </summary>
        <Column(Name:="[__RegP_DefPickupLocation]", Storage:="___RegP_DefPickupLocation", DbType:="VarChar(50)")>
        Public Property __RegP_DefPickupLocation() As String
            Get
                Return Me.___RegP_DefPickupLocation
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me.___RegP_DefPickupLocation, value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefPickupLocation = value
                    Me.SendPropertyChanged("__RegP_DefPickupLocation")
                End If
            End Set
        End Property

        ''' <summary>
        ''' SmallDateTime keeps values only to the minute, so a time stored with seconds may come
        ''' back rounded and then compare as different from the value first assigned.
        ''' </summary>
        <Column(Name:="[__RegP_DefPickupReadyTime]", Storage:="___RegP_DefPickupReadyTime", DbType:="SmallDateTime")>
        Public Property __RegP_DefPickupReadyTime() As Global.System.Nullable(Of Date)
            Get
                Return Me.___RegP_DefPickupReadyTime
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                If (Me.___RegP_DefPickupReadyTime.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefPickupReadyTime = value
                    Me.SendPropertyChanged("__RegP_DefPickupReadyTime")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Uses the same SmallDateTime mapping and rounding as the ready time.
        ''' </summary>
        <Column(Name:="[__RegP_DefPickupLatestTime]", Storage:="___RegP_DefPickupLatestTime", DbType:="SmallDateTime")>
        Public Property __RegP_DefPickupLatestTime() As Global.System.Nullable(Of Date)
            Get
                Return Me.___RegP_DefPickupLatestTime
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                If (Me.___RegP_DefPickupLatestTime.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.___RegP_DefPickupLatestTime = value
                    Me.SendPropertyChanged("__RegP_DefPickupLatestTime")
                End If
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Each instance stands for one row of dbo.Pack_Waybills_Items_Dimensions, using the same
    ''' change-notification pattern as the profile class.
    ''' </summary>
    <Table(Name:="dbo.Pack_Waybills_Items_Dimensions")> _
    Public Class PackWaybillItemDimensionsRecord
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Identity key set by the database and copied back after insert.
        ''' </summary>
        Private _ID As Integer

        ''' <summary>
        ''' Required integer link to the waybill; it stays 0 until code assigns a value.
        ''' </summary>
        Private _AWBID As Integer

        ''' <summary>
        ''' Optional link to an item; Nothing is stored as NULL.
        ''' </summary>
        Private _ItemID As Global.System.Nullable(Of Integer)

        ''' <summary>
        ''' A single-character required code; the setter accepts any length, while the column holds
        ''' one character.
        ''' </summary>
        Private _Category As String

        ''' <summary>
        ''' Dimensions are Doubles, matching SQL Float columns, and must be present on every row.
        ''' </summary>
        Private _Height As Double

        Private _Width As Double

        Private _Length As Double

        ''' <summary>
        ''' The piece count is a Double, not an integer, because its column is Float.
        ''' </summary>
        Private _Pieces As Double

        ''' <summary>
        ''' Required two-character unit code; no check on the value is made here.
        ''' </summary>
        Private _Unit As String

        Private _Created_By As String

        ''' <summary>
        ''' Non-nullable, so it holds the default Date until set. That default lies before the
        ''' earliest value SQL DateTime accepts, so it must be assigned before an insert.
        ''' </summary>
        Private _Created_Date As Date

        Private _Mod_By As String

        Private _Mod_Date As Global.System.Nullable(Of Date)

#Region " INotifyPropertyChanging "
        ''' <summary>
        ''' Same pattern as the profile class: raised before a field changes, using one shared args
        ''' object.
        ''' </summary>
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Protected Overridable Sub SendPropertyChanging()
            ' Skipped when no handler is attached, as in the profile class.
            If Not (PropertyChangingEvent Is Nothing) Then RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub

        ' keep an empty changing event args to avoid create new instance every notification
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            ' A new args object is created per call so that it can carry the name of the changed
            ' property.
            If Not (PropertyChangedEvent Is Nothing) Then RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub

        ''' <summary>
        ''' Does no setup of its own, so every field starts at its type's default value.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Identity primary key, generated by the database and synced back on insert.
        ''' </summary>
        <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Integer)
                If ((Me._ID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        <Column(Storage:="_AWBID", DbType:="Int NOT NULL")> _
        Public Property AWBID() As Integer
            Get
                Return Me._AWBID
            End Get
            Set(ByVal value As Integer)
                ' Moving a dimension row to another waybill is an ordinary change, tracked like
                ' any other.
                If ((Me._AWBID = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._AWBID = value
                    Me.SendPropertyChanged("AWBID")
                End If
            End Set
        End Property

        <Column(Storage:="_ItemID", DbType:="Int")> _
        Public Property ItemID() As Global.System.Nullable(Of Integer)
            Get
                Return Me._ItemID
            End Get
            Set(ByVal value As Global.System.Nullable(Of Integer))
                ' Nullable comparison: Nothing to Nothing does nothing; Nothing to 7 raises both
                ' events.
                If (Me._ItemID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._ItemID = value
                    Me.SendPropertyChanged("ItemID")
                End If
            End Set
        End Property

        <Column(Storage:="_Category", DbType:="VarChar(1) NOT NULL", CanBeNull:=False)> _
        Public Property Category() As String
            Get
                Return Me._Category
            End Get
            Set(ByVal value As String)
                ' Ordinal comparison, so "a" and "A" count as different categories.
                If (String.Equals(Me._Category, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Category = value
                    Me.SendPropertyChanged("Category")
                End If
            End Set
        End Property

        <Column(Storage:="_Height", DbType:="Float NOT NULL")> _
        Public Property Height() As Double
            Get
                Return Me._Height
            End Get
            Set(ByVal value As Double)
                ' Double equality is exact: 10.0 to 10.0 raises nothing, but 10.0 to 10.0000001
                ' does. NaN never equals itself, so setting NaN again always raises both events.
                If ((Me._Height = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Height = value
                    Me.SendPropertyChanged("Height")
                End If
            End Set
        End Property

        <Column(Storage:="_Width", DbType:="Float NOT NULL")> _
        Public Property Width() As Double
            Get
                Return Me._Width
            End Get
            Set(ByVal value As Double)
                ' Width follows the same exact comparison as Height.
                If ((Me._Width = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Width = value
                    Me.SendPropertyChanged("Width")
                End If
            End Set
        End Property

        <Column(Storage:="_Length", DbType:="Float NOT NULL")> _
        Public Property Length() As Double
            Get
                Return Me._Length
            End Get
            Set(ByVal value As Double)
                ' Length follows the same exact comparison as Height.
                If ((Me._Length = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Length = value
                    Me.SendPropertyChanged("Length")
                End If
            End Set
        End Property

        <Column(Storage:="_Pieces", DbType:="Float NOT NULL")> _
        Public Property Pieces() As Double
            Get
                Return Me._Pieces
            End Get
            Set(ByVal value As Double)
                ' A fractional piece count such as 2.5 is accepted and stored as is.
                If ((Me._Pieces = value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Pieces = value
                    Me.SendPropertyChanged("Pieces")
                End If
            End Set
        End Property

        <Column(Storage:="_Unit", DbType:="VarChar(2) NOT NULL", CanBeNull:=False)> _
        Public Property Unit() As String
            Get
                Return Me._Unit
            End Get
            Set(ByVal value As String)
                ' Ordinal comparison, so changing the unit's letter case counts as a change.
                If (String.Equals(Me._Unit, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Unit = value
                    Me.SendPropertyChanged("Unit")
                End If
            End Set
        End Property

        <Column(Storage:="_Created_By", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property Created_By() As String
            Get
                Return Me._Created_By
            End Get
            Set(ByVal value As String)
                ' Required text; as with Category, it must be set before insert because its column
                ' is NOT NULL.
                If (String.Equals(Me._Created_By, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Created_By = value
                    Me.SendPropertyChanged("Created_By")
                End If
            End Set
        End Property

        <Column(Storage:="_Created_Date", DbType:="DateTime NOT NULL")> _
        Public Property Created_Date() As Date
            Get
                Return Me._Created_Date
            End Get
            Set(ByVal value As Date)
                ' Date.Compare compares tick counts only, so two Dates with the same ticks but a
                ' different Kind count as equal and raise no events.
                If (Date.Compare(Me._Created_Date, value) <> 0) Then
                    Me.SendPropertyChanging()
                    Me._Created_Date = value
                    Me.SendPropertyChanged("Created_Date")
                End If
            End Set
        End Property

        <Column(Storage:="_Mod_By", DbType:="VarChar(50)")> _
        Public Property Mod_By() As String
            Get
                Return Me._Mod_By
            End Get
            Set(ByVal value As String)
                ' Optional text; Nothing is allowed and stored as NULL.
                If (String.Equals(Me._Mod_By, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Mod_By = value
                    Me.SendPropertyChanged("Mod_By")
                End If
            End Set
        End Property

        <Column(Storage:="_Mod_Date", DbType:="DateTime")> _
        Public Property Mod_Date() As Global.System.Nullable(Of Date)
            Get
                Return Me._Mod_Date
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                ' Nullable comparison: both Nothing counts as equal; otherwise a different Date,
                ' or Nothing versus a Date, raises both events.
                If (Me._Mod_Date.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Mod_Date = value
                    Me.SendPropertyChanged("Mod_Date")
                End If
            End Set
        End Property
    End Class
#End Region
End Namespace
