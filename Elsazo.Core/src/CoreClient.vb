' Builds a client-side instance of a service contract TContract as one of three kinds: a WCF
' channel, an object created in process by reflection, or a messaging wrapper. Constructors work
' out where the service lives, from an explicit Uri, an appSettings entry or the default value of
' a registry key under HKEY_LOCAL_MACHINE. They then call CreateWcfInstance, CreateInProcInstance
' or CreateMessagingInstance, which set _instance and, for WCF, _factory. GetCallContext and
' GetBinding fill in missing arguments from the shared Configuration, and Dispose closes the
' channel before its factory.
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Net
Imports Microsoft.Win32
Imports System.Configuration

''' <summary>
''' Settings that CreateByConfig reads to choose how a CoreClient builds its instance. Which
''' properties matter depends on Implementation: RegistryKey or Uri for Wcf, ServiceType for Inproc.
''' CallContextCallBack supplies a call context whenever a constructor receives none.
''' </summary>
Public Class CoreClientConfig
    Public Property Uri As Uri
    Public Property RegistryKey As String
    Public Property Binding As Binding
    Public Property Implementation As ImplementationOptions
    Public Property ServiceType As Type
    Public Property CallContextCallBack As Func(Of CallContext)

    Public Enum ImplementationOptions
        Inproc  'Direct method call to instance of ServiceImplementationType
        Wcf
        Messaging
        Endpoint    'Wcf at the address configured under RegistryKey, or else under the contract's full name
    End Enum

    ''' <summary>
    ''' Leaves Implementation at its default, Inproc, which is the first enum member, so ServiceType
    ''' must be set or CreateByConfig throws ArgumentNullException.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal Implementation As ImplementationOptions)
        Me.Implementation = Implementation
    End Sub

End Class

Partial Public Class CoreClient(Of TContract As Class)
    Implements IDisposable

    ''' <summary>
    ''' Registry path under HKEY_LOCAL_MACHINE; the contract or key name is appended, so key
    ''' Foo.IBar is read from SOFTWARE\ElsazoFramework\Proxy\Foo.IBar.
    ''' </summary>
    Protected Const _regroot As String = "SOFTWARE\ElsazoFramework\Proxy\"
    ''' <summary>
    ''' Shared per closed generic type, so CoreClient(Of IA) and CoreClient(Of IB) each hold their
    ''' own settings. It starts as an empty Inproc config, so the parameterless constructor goes
    ''' through CreateByConfig and throws unless ServiceType is set. Setting the property to Nothing
    ''' switches that constructor to the appSettings and registry lookup.
    ''' </summary>
    Public Shared Property Configuration As CoreClientConfig = New CoreClientConfig

    Private _instance As TContract
    ''' <summary>
    ''' Kept only for WCF instances, so that Dispose can close the factory after its channel.
    ''' </summary>
    Private _factory As ServiceModel.ChannelFactory(Of TContract)
    Public ReadOnly Property Instance As TContract
        Get
            Return _instance
        End Get
    End Property
    Private _LastCallId As String
    Public ReadOnly Property LastCallId As String
        Get
            Return _LastCallId
        End Get
    End Property

    Public Sub New(ByVal Configuration As CoreClientConfig, Optional ByVal CallContext As CallContext = Nothing)
        CreateByConfig(Configuration, CallContext)
    End Sub

    ''' <summary>
    ''' When Configuration is Nothing, the address is looked up first in appSettings and then in the
    ''' registry, both keyed by the contract's full type name, and the scheme's default binding is
    ''' used.
    ''' </summary>
    Public Sub New(Optional ByVal CallContext As CallContext = Nothing)
        If CoreClient(Of TContract).Configuration Is Nothing Then
            Dim appSetting As String
            Dim regKey As RegistryKey
            Dim configKey As String = GetType(TContract).FullName

            appSetting = System.Configuration.ConfigurationManager.AppSettings(configKey)
            If appSetting IsNot Nothing Then
                CreateWcfInstance(appSetting, Nothing, GetCallContext(CallContext))
            Else
                regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(_regroot & GetType(TContract).FullName, False)
                If regKey Is Nothing Then
                    Throw New Exception(String.Format("Contract '{0}' url is empty.", GetType(TContract).FullName))
                End If
                ' The registry handle is released even when the URL is empty or channel creation
                ' throws.
                Try
                    CreateWcfInstance(GetServiceUrl(regKey), Nothing, GetCallContext(CallContext))
                Finally
                    regKey.Close()
                End Try
            End If
        Else
            CreateByConfig(CoreClient(Of TContract).Configuration, CallContext)
        End If
    End Sub

    Public Sub New(ByVal ServiceImplementationType As Type, Optional ByVal CallContext As CallContext = Nothing)
        CreateInProcInstance(ServiceImplementationType, GetCallContext(CallContext))
    End Sub

    ''' <summary>
    ''' RegistryKey names both the appSettings entry and the registry subkey, and an appSettings
    ''' value wins. A Nothing Binding falls back to Configuration.Binding and then to the scheme
    ''' default chosen in CreateWcfInstance.
    ''' </summary>
    Public Sub New(ByVal RegistryKey As String, Optional ByVal Binding As Binding = Nothing, Optional ByVal CallContext As CallContext = Nothing)
        Dim appSetting As String
        Dim regKey As RegistryKey

        appSetting = System.Configuration.ConfigurationManager.AppSettings(RegistryKey)
        If appSetting IsNot Nothing Then
            CreateWcfInstance(appSetting, GetBinding(Binding), GetCallContext(CallContext))
        Else
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(_regroot & RegistryKey, False)
            If regKey Is Nothing Then
                Throw New Exception(String.Format("Contract '{0}' url is empty.", RegistryKey))
            End If
            Try
                CreateWcfInstance(GetServiceUrl(regKey), GetBinding(Binding), GetCallContext(CallContext))
            Finally
                regKey.Close()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' OriginalString passes the address exactly as the caller wrote it.
    ''' </summary>
    Public Sub New(ByVal ServiceUri As Uri, Optional ByVal Binding As Binding = Nothing, Optional ByVal CallContext As CallContext = Nothing)
        CreateWcfInstance(ServiceUri.OriginalString, GetBinding(Binding), GetCallContext(CallContext))
    End Sub

    Private Sub CreateByConfig(ByVal Configuration As CoreClientConfig, Optional ByVal CallContext As CallContext = Nothing)
        ' A value outside the four options matches no case and leaves Instance as Nothing.
        Select Case Configuration.Implementation
            Case CoreClientConfig.ImplementationOptions.Wcf
                ' RegistryKey takes precedence over Uri when both are set.
                If Not String.IsNullOrWhiteSpace(Configuration.RegistryKey) Then
                    Dim appSetting As String
                    Dim regKey As RegistryKey
                    appSetting = System.Configuration.ConfigurationManager.AppSettings(Configuration.RegistryKey)
                    If appSetting IsNot Nothing Then
                        CreateWcfInstance(appSetting, Configuration.Binding, GetCallContext(CallContext))
                    Else
                        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(_regroot & Configuration.RegistryKey, False)
                        If regKey Is Nothing Then
                            Throw New Exception(String.Format("Contract '{0}' url is empty.", Configuration.RegistryKey))
                        End If
                        Try
                            CreateWcfInstance(GetServiceUrl(regKey), Configuration.Binding, GetCallContext(CallContext))
                        Finally
                            regKey.Close()
                        End Try
                    End If
                ElseIf Configuration.Uri IsNot Nothing Then
                    CreateWcfInstance(Configuration.Uri.ToString, Configuration.Binding, GetCallContext(CallContext))
                Else
                    Throw New MissingFieldException("Registry key or Uri must be present for WCF implementation.")
                End If
            Case CoreClientConfig.ImplementationOptions.Endpoint
                ' Rewrites Endpoint as Wcf, with the key defaulting to the contract's full name.
                ' Any Uri in the original config is dropped, so an Endpoint client is resolved
                ' through appSettings or the registry.
                CreateByConfig(New CoreClientConfig(CoreClientConfig.ImplementationOptions.Wcf) With {
                    .RegistryKey = If(String.IsNullOrWhiteSpace(Configuration.RegistryKey), GetType(TContract).FullName, Configuration.RegistryKey),
                    .Binding = Configuration.Binding}, CallContext)
            Case CoreClientConfig.ImplementationOptions.Inproc
                If Configuration.ServiceType Is Nothing Then
                    Throw New ArgumentNullException("ServiceType")
                End If
                CreateInProcInstance(Configuration.ServiceType, GetCallContext(CallContext))
            Case CoreClientConfig.ImplementationOptions.Messaging
                CreateMessagingInstance(CallContext)
        End Select
    End Sub

    ''' <summary>
    ''' Stores the call context in the current thread's named slot callContext before creating the
    ''' object, so it is readable on this thread during and after the service type's constructor.
    ''' The type needs a public parameterless constructor, and its instance is converted to
    ''' TContract on assignment.
    ''' </summary>
    Private Sub CreateInProcInstance(ByVal ServiceImplementationType As Type, ByVal CallContext As CallContext)
        If CallContext IsNot Nothing Then
            Dim dataSlot As LocalDataStoreSlot
            dataSlot = Threading.Thread.GetNamedDataSlot("callContext")
            If dataSlot Is Nothing Then
                dataSlot = Threading.Thread.AllocateNamedDataSlot("callContext")
            End If
            Threading.Thread.SetData(dataSlot, CallContext)
        End If
        _instance = Activator.CreateInstance(ServiceImplementationType)
    End Sub

    ''' <summary>
    ''' Picks the binding and address from the URI scheme, compared in lower case, then builds a
    ''' ChannelFactory, adds contract behaviors and creates a channel. Schemes other than net.tcp,
    ''' net.msmq, http, https and net.pipe throw NotImplementedException.
    ''' </summary>
    Private Sub CreateWcfInstance(ByVal ServiceUri As String, ByVal Binding As Binding, ByVal CallContext As CallContext)
        Dim u As Uri = New Uri(ServiceUri)
        Dim o As ServiceModel.ChannelFactory(Of TContract)
        Dim endpoint As ServiceModel.EndpointAddress
        Select Case u.Scheme.ToLower
            Case Uri.UriSchemeNetTcp
                ' For net.tcp, net.msmq and net.pipe a caller-supplied binding is kept; only
                ' Nothing is replaced by the ServiceBuilder default.
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateNetTcpBinding(False)
                End If
                endpoint = New ServiceModel.EndpointAddress(u, New ServiceModel.SpnEndpointIdentity("ss"), New AddressHeader() {})
            Case "net.msmq"
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateNetMsmqBinding(False)
                End If
                endpoint = New ServiceModel.EndpointAddress(u, New AddressHeader() {})
            Case Uri.UriSchemeHttp
                If Binding Is Nothing OrElse Binding.GetType Is GetType(BasicHttpBinding) Then
                    Binding = ServiceBuilder.CreateBasicHttpBinding(False)
                    endpoint = New ServiceModel.EndpointAddress(u, New AddressHeader() {})
                Else
                    endpoint = New ServiceModel.EndpointAddress(u.ToString & "/web")
                End If
            Case Uri.UriSchemeHttps
                ' Same rule for https with WSHttpBinding. Taking this path also sets
                ' ServicePointManager to TLS 1.2 for the whole process, which affects every later
                ' outgoing connection.
                If Binding Is Nothing OrElse Binding.GetType Is GetType(ServiceModel.WSHttpBinding) Then
                    Binding = ServiceBuilder.CreateWSHttpBinding(True)
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    endpoint = New ServiceModel.EndpointAddress(u, New AddressHeader() {})
                Else
                    endpoint = New ServiceModel.EndpointAddress(u.ToString & "/web")
                End If
            Case Uri.UriSchemeNetPipe
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateNamedPipeBinding(False)
                End If
                endpoint = New ServiceModel.EndpointAddress(u, New AddressHeader() {})
            Case Else
                Throw New NotImplementedException
        End Select
        o = New ServiceModel.ChannelFactory(Of TContract)(Binding, endpoint)
        _factory = o
        ' Contract behaviors must be added before CreateChannel, which opens the factory and
        ' freezes its description.
        ServiceBuilder.ConfigureMaxItemsInObjectGraph(o.Endpoint.Contract)
        o.Endpoint.Contract.Behaviors.Add(New ExceptionMarshallingBehavior)
        If CallContext IsNot Nothing Then
            o.Endpoint.Contract.Behaviors.Add(New CallContextContractBehavior(CallContext))
        End If
        _instance = o.CreateChannel()
        ' The channel is cast to IContextChannel to raise the timeout of each call to ten minutes.
        CType(Instance, ServiceModel.IContextChannel).OperationTimeout = TimeSpan.FromMinutes(10)
    End Sub

    Private Function GetServiceUrl(ByVal RegistryKey As RegistryKey) As String
        Dim key As Object
        ' Reads the key's default value. A missing value yields an empty string and therefore the
        ' same error as an empty one.
        key = RegistryKey.GetValue("", String.Empty)
        If String.IsNullOrEmpty(key) Then
            Throw New Exception(String.Format("Contract '{0}' url is empty.", RegistryKey.Name))
        End If
        Return key.ToString
    End Function

    ''' <summary>
    ''' Resolution order: an explicit context, then the shared CallContextCallBack, then
    ''' CallContext.Current.
    ''' </summary>
    Private Function GetCallContext(ByVal CallContext As CallContext) As CallContext
        If CallContext Is Nothing Then
            If CoreClient(Of TContract).Configuration IsNot Nothing AndAlso CoreClient(Of TContract).Configuration.CallContextCallBack IsNot Nothing Then
                Return CoreClient(Of TContract).Configuration.CallContextCallBack.Invoke()
            Else
                Return CallContext.Current
            End If
        Else
            Return CallContext
        End If
    End Function

    ''' <summary>
    ''' Returns the explicit binding, else Configuration.Binding, else Nothing, which lets
    ''' CreateWcfInstance pick the scheme default.
    ''' </summary>
    Private Function GetBinding(ByVal Binding As Binding) As Binding
        If Binding Is Nothing Then
            If CoreClient(Of TContract).Configuration.Binding IsNot Nothing Then
                GetBinding = CoreClient(Of TContract).Configuration.Binding
            Else
                GetBinding = Nothing
            End If
        Else
            Return Binding
        End If
    End Function

    Private Sub CreateMessagingInstance(ByVal CallContext As CallContext)
        _instance = MessagingInstanceWrapper.Create(Me)
    End Sub

    ''' <summary>
    ''' Set on the first Dispose call so that later calls do nothing.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Instances that are not an ICommunicationObject are simply released.
                Dim l As ServiceModel.ICommunicationObject = TryCast(_instance, ServiceModel.ICommunicationObject)
                If l IsNot Nothing Then
                    Try
                        ' Close is attempted only from Opened, and other states go straight to
                        ' Abort. The Finally aborts whenever Close threw or left the object
                        ' unclosed, so a failed Close still ends in Abort.
                        If l.State = ServiceModel.CommunicationState.Opened Then
                            l.Close()
                        Else
                            l.Abort()
                        End If
                    Finally
                        If l.State <> ServiceModel.CommunicationState.Closed Then
                            l.Abort()
                        End If
                    End Try

                End If
                _instance = Nothing
                ' The factory is shut down after its channel, using the same Close-or-Abort rule.
                If _factory IsNot Nothing Then
                    Try
                        If _factory.State = ServiceModel.CommunicationState.Opened Then
                            _factory.Close()
                        Else
                            _factory.Abort()
                        End If
                    Finally
                        If _factory.State <> ServiceModel.CommunicationState.Closed Then
                            _factory.Abort()
                        End If
                        _factory = Nothing
                    End Try
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
