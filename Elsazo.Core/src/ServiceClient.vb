' Builds a WCF client channel for the contract TContract from a service URL, which is read from a
' registry key under HKEY_LOCAL_MACHINE or passed as a Uri. Each constructor funnels into Create.
' Create picks a default binding from the URL scheme unless one is given, builds a ChannelFactory,
' adds contract behaviors and keeps the channel it creates as Proxy. Dispose closes or aborts that
' channel first and then the factory it came from.
Imports System.ServiceModel
Imports Microsoft.Win32

<Obsolete("This class is obsolete. Use CoreClient instead.")>
Public Class ServiceClient(Of TContract)
    Implements IDisposable
    ''' <summary>
    ''' The key name is appended to this path. The key's default value holds the service URL and its
    ''' "AuthorizationProvider" value holds a provider type name.
    ''' </summary>
    Protected Const _RegRoot As String = "SOFTWARE\ElsazoFramework\Proxy\"

    Private _proxy As TContract
    ''' <summary>
    ''' Kept only so Dispose can close the factory after the channel it produced.
    ''' </summary>
    Private _factory As ServiceModel.ChannelFactory(Of TContract)
    Private disposedValue As Boolean = False

    Public ReadOnly Property Proxy As TContract
        Get
            Return Me._proxy
        End Get
    End Property

    Public Sub New(ProxyRegistryKeyName As String, Optional UserId As String = Nothing)
        ' Opened read-only. For example, key name "Orders" opens _RegRoot & "Orders".
        Dim Key = Registry.LocalMachine.OpenSubKey(_RegRoot & ProxyRegistryKeyName, False)
        If (Key Is Nothing) Then
            Throw New Exception(String.Format("Contract '{0}' url is empty.", ProxyRegistryKeyName))
        End If
        ' The Finally closes the key even when GetServiceUrl or Create throws.
        Try
            ' A missing "AuthorizationProvider" value gives Nothing, so Create adds no
            ' authorization behavior.
            Me.Create(GetServiceUrl(Key), Key.GetValue("AuthorizationProvider"), UserId, Nothing)
        Finally
            Key.Close()
        End Try
    End Sub
    Public Sub New(ServiceUri As Uri, Optional AuthorizationProvider As Type = Nothing, Optional UserId As String = Nothing)
        ' AssemblyQualifiedName gives the type name with its assembly, which Create later passes to
        ' Type.GetType, the same as a name read from the registry.
        Me.Create(ServiceUri.OriginalString, If(AuthorizationProvider Is Nothing, Nothing, AuthorizationProvider.AssemblyQualifiedName), UserId, Nothing)
    End Sub
    ''' <summary>
    ''' A supplied binding is used as is. The URL scheme must still be one that Create accepts, or
    ''' it throws.
    ''' </summary>
    Public Sub New(Binding As ServiceModel.Channels.Binding, ServiceUri As Uri, Optional AuthorizationProvider As Type = Nothing, Optional UserId As String = Nothing)
        Me.Create(ServiceUri.OriginalString, If(AuthorizationProvider Is Nothing, Nothing, AuthorizationProvider.AssemblyQualifiedName), UserId, Binding)
    End Sub

    Public Sub New(Binding As ServiceModel.Channels.Binding, ProxyRegistryKeyName As String, Optional UserId As String = Nothing)
        Dim Key = Registry.LocalMachine.OpenSubKey(_RegRoot & ProxyRegistryKeyName, False)
        If (Key Is Nothing) Then
            Throw New NotImplementedException
        End If
        Try
            Me.Create(GetServiceUrl(Key), Key.GetValue("AuthorizationProvider"), UserId, Binding)
        Finally
            Key.Close()
        End Try
    End Sub

    Private Sub Create(ServiceUri As String, AuthorizationProvider As String, UserId As String, Binding As ServiceModel.Channels.Binding)
        ' Throws on a string that is not a valid absolute URI.
        Dim Url As Uri = New Uri(ServiceUri)
        Dim Factory As ServiceModel.ChannelFactory(Of TContract)
        Dim EndPoint As ServiceModel.EndpointAddress
        ' Default bindings by scheme: net.tcp uses a NetTcp binding, net.msmq an MSMQ binding,
        ' http a basic HTTP binding, https a WSHttp binding created with True, and net.pipe a
        ' named-pipe binding. Any other scheme throws, even when a binding was passed.
        Select Case Url.Scheme
            Case System.Uri.UriSchemeNetTcp
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateNetTcpBinding(False)
                End If
                EndPoint = New ServiceModel.EndpointAddress(Url, New System.ServiceModel.SpnEndpointIdentity("ss"))
            Case "net.msmq"
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateNetMsmqBinding(False)
                End If
                EndPoint = New ServiceModel.EndpointAddress(Url)
            Case System.Uri.UriSchemeHttp
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateBasicHttpBinding(False)
                End If
                EndPoint = New ServiceModel.EndpointAddress(Url)
            Case System.Uri.UriSchemeHttps
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateWSHttpBinding(True)
                End If
                EndPoint = New ServiceModel.EndpointAddress(Url)
            Case System.Uri.UriSchemeNetPipe
                If Binding Is Nothing Then
                    Binding = ServiceBuilder.CreateNamedPipeBinding(False)
                End If
                EndPoint = New ServiceModel.EndpointAddress(Url)
            Case Else
                Throw New NotImplementedException
        End Select

        Factory = New ServiceModel.ChannelFactory(Of TContract)(Binding, EndPoint)
        Me._factory = Factory
        ServiceBuilder.ConfigureMaxItemsInObjectGraph(Factory.Endpoint.Contract)
        Factory.Endpoint.Contract.Behaviors.Add(New ExceptionMarshallingBehavior)

        If Not String.IsNullOrEmpty(AuthorizationProvider) Then
            Dim ReplacementProvider = AuthorizationProvider
            ' When the caller already supplied a UserId, the provider type is never instantiated,
            ' and the original type name goes to the behavior unchanged.
            If String.IsNullOrEmpty(UserId) Then
                Try
                    ' Any failure here, such as an unresolvable type name, leaves UserId empty.
                    ' The behavior is still added after the Catch.
                    Dim Provider As IAuthorizationProvider = Activator.CreateInstance(Type.GetType(AuthorizationProvider))
                    UserId = Provider.GetUserID
                    ' A non-empty ServerSideReplacement replaces the type name handed to
                    ' AuthProviderBehavior.
                    If Not String.IsNullOrEmpty(Provider.ServerSideReplacement) Then
                        ReplacementProvider = Provider.ServerSideReplacement
                    End If
                Catch ex As Exception
                    'ignore if auth provided specified (doesn't have to be in this method)
                    UserId = String.Empty
                End Try
            End If

            Factory.Endpoint.Contract.Behaviors.Add(New AuthProviderBehavior(UserId, ReplacementProvider))
        End If
        Me._proxy = Factory.CreateChannel

        ' Sets a ten-minute limit on each operation called through this proxy.
        CType(Me._proxy, System.ServiceModel.IContextChannel).OperationTimeout = TimeSpan.FromMinutes(10)
    End Sub

    Private Function GetServiceUrl(ByVal RegistryKey As RegistryKey) As String
        ' The empty name reads the key's default value. String.Empty is returned when the value is
        ' absent.
        Dim RegistryValue As Object = RegistryKey.GetValue("", String.Empty)
        Dim ServiceUrl As String

        ' An empty or missing URL throws with the key's full name, which starts with
        ' HKEY_LOCAL_MACHINE.
        If String.IsNullOrEmpty(RegistryValue) Then Throw New Exception(String.Format("Contract '{0}' url is empty.", RegistryKey.Name))

        ServiceUrl = RegistryValue.ToString
        Return ServiceUrl
    End Function

#Region " IDisposable Support "

    ''' <summary>
    ''' A call with disposing False releases nothing but still marks the object disposed. Later
    ''' calls do nothing.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Dim Com As ServiceModel.ICommunicationObject = TryCast(Me._proxy, ServiceModel.ICommunicationObject)
                If Com IsNot Nothing Then
                    Try
                        ' Close is only attempted on an Opened channel. A channel in any other
                        ' state, such as Faulted, is aborted instead.
                        If Com.State = ServiceModel.CommunicationState.Opened Then
                            Com.Close()
                        Else
                            Com.Abort()
                        End If
                    Finally
                        ' If Close threw or left the channel unclosed, it is aborted here before
                        ' the exception, if any, leaves Dispose.
                        If Com.State <> ServiceModel.CommunicationState.Closed Then Com.Abort()
                    End Try
                End If
                Me._proxy = Nothing
                If Me._factory IsNot Nothing Then
                    Try
                        ' A failed Close falls back to Abort, so the factory is always released.
                        Me._factory.Close()
                    Catch
                        Me._factory.Abort()
                    End Try
                    Me._factory = Nothing
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region
End Class
