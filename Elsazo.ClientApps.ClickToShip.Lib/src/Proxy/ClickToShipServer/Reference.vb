Option Strict On
Option Explicit On


Namespace Proxy.ClickToShipServer
    
    ''' <summary>
    ''' Generated from the service's metadata, so hand edits are lost when the reference is
    ''' regenerated. ConfigurationName is the contract name an endpoint in the config file would
    ''' refer to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ClickToShipServer.IClickToShip")>  _
    Public Interface IClickToShip
        
        ''' <summary>
        ''' Action and ReplyAction must match the server's operation exactly, or the server does not
        ''' dispatch the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/CheckForUpdates", ReplyAction:="http://tempuri.org/IClickToShip/CheckForUpdatesResponse")>  _
        Sub CheckForUpdates(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByRef UpgradeTasksList As Elsazo.ClientApps.ClicktoShip.DBs.DataEntities.UpgradeTaskRecord())
        
        ''' <summary>
        ''' Shares the Action of CheckForUpdates, so both map to one server operation and differ
        ''' only in calling style.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/CheckForUpdates", ReplyAction:="http://tempuri.org/IClickToShip/CheckForUpdatesResponse")>  _
        Function CheckForUpdatesAsync(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByRef UpgradeTasksList As Elsazo.ClientApps.ClicktoShip.DBs.DataEntities.UpgradeTaskRecord()) As System.Threading.Tasks.Task
        
        ''' <summary>
        ''' Returns one FTPCredentialsInfo for the calling client. IncludeVISCredentials is only
        ''' passed on, and nothing on this side checks whether the VIS fields come back filled.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/DB_GetFTPCredentials", ReplyAction:="http://tempuri.org/IClickToShip/DB_GetFTPCredentialsResponse")>  _
        Function DB_GetFTPCredentials(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByVal IncludeVISCredentials As Boolean) As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.FTPCredentialsInfo
        
        ''' <summary>
        ''' Task-based twin of DB_GetFTPCredentials under the same Action, so the server sees one
        ''' operation. Awaiting the Task yields the same FTPCredentialsInfo that the blocking call
        ''' returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/DB_GetFTPCredentials", ReplyAction:="http://tempuri.org/IClickToShip/DB_GetFTPCredentialsResponse")>  _
        Function DB_GetFTPCredentialsAsync(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByVal IncludeVISCredentials As Boolean) As System.Threading.Tasks.Task(Of Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.FTPCredentialsInfo)
        
        ''' <summary>
        ''' Returns a single Data_PSPurge for the given CarrierId, not a list of them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/GetPSPurge", ReplyAction:="http://tempuri.org/IClickToShip/GetPSPurgeResponse")>  _
        Function GetPSPurge(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByVal CarrierId As Integer) As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.Data_PSPurge
        
        ''' <summary>
        ''' Same Action as GetPSPurge, and the Task completes with the Data_PSPurge that the
        ''' blocking call would return.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/GetPSPurge", ReplyAction:="http://tempuri.org/IClickToShip/GetPSPurgeResponse")>  _
        Function GetPSPurgeAsync(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByVal CarrierId As Integer) As System.Threading.Tasks.Task(Of Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.Data_PSPurge)
        
        ''' <summary>
        ''' Returns the release script for ReleaseID as one String, which the proxy neither parses
        ''' nor runs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/GetNewReleasesScript", ReplyAction:="http://tempuri.org/IClickToShip/GetNewReleasesScriptResponse")>  _
        Function GetNewReleasesScript(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByVal ReleaseID As Integer) As String
        
        ''' <summary>
        ''' Asynchronous form of GetNewReleasesScript, whose Task completes with the same String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClickToShip/GetNewReleasesScript", ReplyAction:="http://tempuri.org/IClickToShip/GetNewReleasesScriptResponse")>  _
        Function GetNewReleasesScriptAsync(ByVal Client As Elsazo.ClientApps.ClickToShip.Lib.Proxy.ClickToShipServer.ClientInfo, ByVal ReleaseId As Integer) As System.Threading.Tasks.Task(Of String)
    End Interface
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/ClickToShipServer.Lib.BusinessEntities")>  _
    Partial Public Class FTPCredentialsInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The XML element names come from the public property names, not these fields. Renaming a
        ''' property leaves its value unread.
        ''' </summary>
        Private FTPPasswordField As String
        
        ''' <summary>
        ''' Backing store for FTPUsername, which stays Nothing when the reply carries no matching
        ''' element.
        ''' </summary>
        Private FTPUsernameField As String
        
        ''' <summary>
        ''' Backing store for Host; like the other String fields it starts as Nothing.
        ''' </summary>
        Private HostField As String
        
        ''' <summary>
        ''' VISPasswordField and VISUsernameField are filled the same way as the FTP pair, from
        ''' elements named after their properties.
        ''' </summary>
        Private VISPasswordField As String
        
        Private VISUsernameField As String
        
        ''' <summary>
        ''' Each setter stores the value first and then raises PropertyChanged, so handlers that
        ''' read the property see the new value.
        ''' </summary>
        Public Property FTPPassword() As String
            Get
                Return Me.FTPPasswordField
            End Get
            Set
                ' The setter does not compare with the old value, so assigning the same string
                ' again still raises PropertyChanged.
                Me.FTPPasswordField = value
                Me.RaisePropertyChanged("FTPPassword")
            End Set
        End Property
        
        Public Property FTPUsername() As String
            Get
                Return Me.FTPUsernameField
            End Get
            Set
                ' FTPUsername and FTPPassword change one at a time, and each raises its own event.
                Me.FTPUsernameField = value
                Me.RaisePropertyChanged("FTPUsername")
            End Set
        End Property
        
        ''' <summary>
        ''' Host is a plain String, and nothing here checks whether it is empty or well formed.
        ''' </summary>
        Public Property Host() As String
            Get
                Return Me.HostField
            End Get
            Set
                Me.HostField = value
                Me.RaisePropertyChanged("Host")
            End Set
        End Property
        
        ''' <summary>
        ''' The VIS pair uses the same store-then-notify setter as the FTP properties above.
        ''' </summary>
        Public Property VISPassword() As String
            Get
                Return Me.VISPasswordField
            End Get
            Set
                Me.VISPasswordField = value
                Me.RaisePropertyChanged("VISPassword")
            End Set
        End Property
        
        ''' <summary>
        ''' VISUsername notifies separately from VISPassword, so a handler can see a moment when
        ''' only one of the pair has been updated.
        ''' </summary>
        Public Property VISUsername() As String
            Get
                Return Me.VISUsernameField
            End Get
            Set
                Me.VISUsernameField = value
                Me.RaisePropertyChanged("VISUsername")
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attached through the INotifyPropertyChanged interface attach to this event,
        ''' because it implements that interface member directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The handler is copied to a local first so that a subscriber removed between the check
        ''' and the call cannot cause a NullReferenceException. PropertyChangedEvent is the backing
        ''' field VB creates for the PropertyChanged event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' In VB, Is binds tighter than Not, so this reads as Not (propertyChanged Is Nothing)
            ' and runs only when a handler is attached.
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread, and an exception from one
                ' escapes the setter after the field already holds the new value.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/ClickToShipServer.Lib.DBs.DataEntities")>  _
    Partial Public Class Data_PSPurge
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each field is set only through its property below, which raises PropertyChanged with the
        ''' property's own name.
        ''' </summary>
        Private CarrierField As String
        
        ''' <summary>
        ''' CarrierId is an Integer, so a missing element leaves it at 0 rather than Nothing.
        ''' </summary>
        Private CarrierIdField As Integer
        
        ''' <summary>
        ''' A missing IsDefault element leaves this field False.
        ''' </summary>
        Private IsDefaultField As Boolean
        
        ''' <summary>
        ''' ModuleCode is free text here, and nothing in this class maps it to a known set of
        ''' values.
        ''' </summary>
        Private ModuleCodeField As String
        
        ''' <summary>
        ''' Notes is free text, and Nothing and an empty string stay distinct values.
        ''' </summary>
        Private NotesField As String
        
        ''' <summary>
        ''' PurgeId is a Long, the only 64-bit number in this class, so narrowing it to Integer can
        ''' overflow.
        ''' </summary>
        Private PurgeIdField As Long
        
        ''' <summary>
        ''' PurgeTimer is a plain Integer, and nothing here fixes its unit or range.
        ''' </summary>
        Private PurgeTimerField As Integer
        
        Private WaitCondtionField As String
        
        Public Property Carrier() As String
            Get
                Return Me.CarrierField
            End Get
            Set
                ' Carrier is text and CarrierId is a number; they are set independently, and
                ' nothing keeps the two consistent.
                Me.CarrierField = value
                Me.RaisePropertyChanged("Carrier")
            End Set
        End Property
        
        ''' <summary>
        ''' GetPSPurge asks the server by CarrierId, but this property holds whatever CarrierId the
        ''' reply carries, and nothing here compares it with the requested one.
        ''' </summary>
        Public Property CarrierId() As Integer
            Get
                Return Me.CarrierIdField
            End Get
            Set
                Me.CarrierIdField = value
                Me.RaisePropertyChanged("CarrierId")
            End Set
        End Property
        
        Public Property IsDefault() As Boolean
            Get
                Return Me.IsDefaultField
            End Get
            Set
                ' Boolean setters also raise PropertyChanged on every assignment, even when the
                ' value stays the same.
                Me.IsDefaultField = value
                Me.RaisePropertyChanged("IsDefault")
            End Set
        End Property
        
        Public Property ModuleCode() As String
            Get
                Return Me.ModuleCodeField
            End Get
            Set
                Me.ModuleCodeField = value
                Me.RaisePropertyChanged("ModuleCode")
            End Set
        End Property
        
        Public Property Notes() As String
            Get
                Return Me.NotesField
            End Get
            Set
                Me.NotesField = value
                Me.RaisePropertyChanged("Notes")
            End Set
        End Property
        
        ''' <summary>
        ''' Long values pass through unchanged, because the setter neither validates nor narrows
        ''' them.
        ''' </summary>
        Public Property PurgeId() As Long
            Get
                Return Me.PurgeIdField
            End Get
            Set
                Me.PurgeIdField = value
                Me.RaisePropertyChanged("PurgeId")
            End Set
        End Property
        
        Public Property PurgeTimer() As Integer
            Get
                Return Me.PurgeTimerField
            End Get
            Set
                Me.PurgeTimerField = value
                Me.RaisePropertyChanged("PurgeTimer")
            End Set
        End Property
        
        ''' <summary>
        ''' The spelling must match the element name the server sends. Any rename leaves the value
        ''' at Nothing.
        ''' </summary>
        Public Property WaitCondtion() As String
            Get
                Return Me.WaitCondtionField
            End Get
            Set
                ' The notified name is also spelled WaitCondtion, so a handler that filters by
                ' name must use that exact string.
                Me.WaitCondtionField = value
                Me.RaisePropertyChanged("WaitCondtion")
            End Set
        End Property
        
        ''' <summary>
        ''' The event is declared in each class rather than inherited, so each generated type keeps
        ''' its own handler list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same copy-then-check pattern as in FTPCredentialsInfo.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' The call is skipped when no handler is attached, so a freshly deserialized object
            ' with no subscribers notifies no one.
            If (Not (propertyChanged) Is Nothing) Then
                ' Me is passed as the sender, so a handler shared by several Data_PSPurge
                ' instances can tell which one changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/ClickToShipServer.Lib.BusinessEntities")>  _
    Partial Public Class ClientInfo
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Filled from the local ClientInfo in Client.GetClientInfo. These four values go to the
        ''' server with every call.
        ''' </summary>
        Private ApplicationVersionField As Integer
        
        ''' <summary>
        ''' Entity is a String, so Nothing and an empty string are distinct values here.
        ''' </summary>
        Private EntityField As String
        
        ''' <summary>
        ''' OSWindowsVersion is free text, and nothing in this class parses or checks its format.
        ''' </summary>
        Private OSWindowsVersionField As String
        
        ''' <summary>
        ''' RegistrationGuid is a Structure, so unlike the String fields it is never Nothing.
        ''' </summary>
        Private RegistrationGuidField As System.Guid
        
        ''' <summary>
        ''' ApplicationVersion carries a single Integer, not a dotted version string.
        ''' </summary>
        Public Property ApplicationVersion() As Integer
            Get
                Return Me.ApplicationVersionField
            End Get
            Set
                ' Each ClientInfo setter follows the store-then-notify order described for
                ' FTPCredentialsInfo.
                Me.ApplicationVersionField = value
                Me.RaisePropertyChanged("ApplicationVersion")
            End Set
        End Property
        
        Public Property Entity() As String
            Get
                Return Me.EntityField
            End Get
            Set
                Me.EntityField = value
                Me.RaisePropertyChanged("Entity")
            End Set
        End Property
        
        Public Property OSWindowsVersion() As String
            Get
                Return Me.OSWindowsVersionField
            End Get
            Set
                Me.OSWindowsVersionField = value
                Me.RaisePropertyChanged("OSWindowsVersion")
            End Set
        End Property
        
        ''' <summary>
        ''' Because Guid is a Structure, assigning one copies the value, and later changes to the
        ''' source do not reach this field.
        ''' </summary>
        Public Property RegistrationGuid() As System.Guid
            Get
                Return Me.RegistrationGuidField
            End Get
            Set
                Me.RegistrationGuidField = value
                Me.RaisePropertyChanged("RegistrationGuid")
            End Set
        End Property
        
        ''' <summary>
        ''' Object initializers, as in GetClientInfo, call each setter before any handler can be
        ''' attached, so those sets notify no one.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same copy-then-check pattern as in FTPCredentialsInfo.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' PropertyChangedEventArgs carries only the property name, not the old or new
                ' value, so handlers must read the property again to get the value.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
