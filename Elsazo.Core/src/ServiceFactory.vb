' Creates WCF service hosts with a common set of defaults. Each new host gets throttling, call and
' exception logging, metadata and debug behaviors wherever configuration did not already supply
' them, plus default endpoints if it has none. Each endpoint's binding is then replaced by the
' ServiceBuilder version for its type. The logger is configured once, in the static constructor,
' before any host is built, and opened hosts can be recorded in a shared list guarded by a
' reader-writer lock.
Imports System.ServiceModel
Imports System.Threading
Imports System.Configuration
Imports System.ServiceModel.Activation
Imports System.ServiceModel.Description
Imports System.Web.Script.Serialization

Public Class ServiceFactory
    Inherits ServiceHostFactory

    ''' <summary>
    ''' Shared by all factory instances in the AppDomain; writes go through _CurrentHostsLock.
    ''' </summary>
    Private Shared ReadOnly _CurrentHosts As New List(Of ServiceHost)
    Private Shared ReadOnly _CurrentHostsLock As New ReaderWriterLockSlim()

    ''' <summary>
    ''' Uses servicelog.xml from the application base directory when it exists, otherwise the
    ''' logger's default configuration.
    ''' </summary>
    Shared Sub New()
        If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "servicelog.xml") Then
            CoreLogger.Configure(AppDomain.CurrentDomain.BaseDirectory & "servicelog.xml")
        Else
            CoreLogger.Configure()
        End If
    End Sub


    ''' <summary>
    ''' baseAddresses must hold at least one address. The first one is used for logging and for the
    ''' WSHttp and WebHttp endpoint addresses.
    ''' </summary>
    Protected Overrides Function CreateServiceHost(ByVal serviceType As System.Type, ByVal baseAddresses() As System.Uri) As System.ServiceModel.ServiceHost

        Dim logger As ILogger = CoreLogger.Get(Me.GetType)
        logger.Debug("Attempting to start service " & serviceType.ToString)
        logger.Debug("baseAddresses(0).ToString() " & baseAddresses(0).ToString)
        Dim serviceHostObj As ServiceHost
        serviceHostObj = MyBase.CreateServiceHost(serviceType, baseAddresses)

        'Throttling
        Dim throttlingBehavior As ServiceThrottlingBehavior = serviceHostObj.Description.Behaviors.Find(Of ServiceThrottlingBehavior)()
        ' Each behavior is added only when the host description lacks one, so behaviors already
        ' declared in configuration are left as they are.
        If throttlingBehavior Is Nothing Then
            throttlingBehavior = New ServiceThrottlingBehavior()
            ' Integer.MaxValue for all three limits effectively lifts WCF throttling for this
            ' service.
            throttlingBehavior.MaxConcurrentCalls = Integer.MaxValue
            throttlingBehavior.MaxConcurrentSessions = Integer.MaxValue
            throttlingBehavior.MaxConcurrentInstances = Integer.MaxValue
            serviceHostObj.Description.Behaviors.Add(throttlingBehavior)
            logger.Debug("Added ServiceThrottlingBehavior to service " & serviceType.ToString)
        End If

        'Logging
        Dim callLoggingBehavior As WcfCallLoggingBehavior = serviceHostObj.Description.Behaviors.Find(Of WcfCallLoggingBehavior)()
        If callLoggingBehavior Is Nothing Then
            logger.Debug("Attempting to add WcfCallLoggingBehavior to service " & serviceType.ToString)
            callLoggingBehavior = New WcfCallLoggingBehavior()
            serviceHostObj.Description.Behaviors.Add(callLoggingBehavior)
        End If

        Dim ebehavior As WcfExceptionLogging = serviceHostObj.Description.Behaviors.Find(Of WcfExceptionLogging)()
        If ebehavior Is Nothing Then
            logger.Debug("Attempting to add WcfExceptionLogging to service " & serviceType.ToString)
            ebehavior = New WcfExceptionLogging()
            serviceHostObj.Description.Behaviors.Add(ebehavior)
        End If

        'Metadata
        Dim smb As ServiceMetadataBehavior = serviceHostObj.Description.Behaviors.Find(Of ServiceMetadataBehavior)()
        If smb Is Nothing Then
            logger.Debug("Attempting to add ServiceMetadataBehavior to service " & serviceType.ToString)
            smb = New ServiceMetadataBehavior()
            smb.HttpGetEnabled = True
            smb.HttpsGetEnabled = True
            serviceHostObj.Description.Behaviors.Add(smb)
        End If

        'Debug
        Dim dbgBehavior As ServiceDebugBehavior = serviceHostObj.Description.Behaviors.Find(Of ServiceDebugBehavior)()
        If dbgBehavior Is Nothing Then
            logger.Debug("Attempting to add ServiceDebugBehavior to service " & serviceType.ToString)
            dbgBehavior = New ServiceDebugBehavior()
            ' Fault messages sent to clients carry no exception details.
            dbgBehavior.IncludeExceptionDetailInFaults = False
            serviceHostObj.Description.Behaviors.Add(dbgBehavior)
        End If

        'Endpoints
        If serviceHostObj.Description.Endpoints.Count = 0 Then
            logger.Debug("Attempting to add default endpoints to service " & serviceType.ToString)
            serviceHostObj.AddDefaultEndpoints()
        End If

        'Endpoint configuration
        For Each ep As ServiceEndpoint In serviceHostObj.Description.Endpoints

            ServiceBuilder.ConfigureMaxItemsInObjectGraph(ep.Contract)
            logger.Debug("Added ConfigureMaxItemsInObjectGraph to service " & serviceType.ToString)

            If ep.Contract.Behaviors.Find(Of ExceptionMarshallingBehavior)() Is Nothing Then
                ep.Contract.Behaviors.Add(New ExceptionMarshallingBehavior)
                logger.Debug("Added ExceptionMarshallingBehavior to service " & serviceType.ToString)
            End If

            ' Matches the binding's exact runtime type, so subclasses of these bindings and other
            ' binding types keep their own binding.
            Select Case ep.Binding.GetType
                Case GetType(BasicHttpBinding)
                    ep.Binding = ServiceBuilder.CreateBasicHttpBinding(False)
                Case GetType(NetTcpBinding)
                    ep.Binding = ServiceBuilder.CreateNetTcpBinding(False)
                Case GetType(NetNamedPipeBinding)
                    ep.Binding = ServiceBuilder.CreateNamedPipeBinding(False)
                Case GetType(NetMsmqBinding)
                    ep.Binding = ServiceBuilder.CreateNetMsmqBinding(False)
                Case GetType(WSHttpBinding)
                    ep.Binding = ServiceBuilder.CreateWSHttpBinding(True)
                    ep.Address = New EndpointAddress(baseAddresses(0).ToString.Replace("http://", "https://"))
                Case GetType(WebHttpBinding)
                    ep.Binding = ServiceBuilder.CreateWebHttpBinding(False)
                    ' The /web suffix is the address CoreClient targets when an http client uses a
                    ' binding other than BasicHttpBinding.
                    ep.Address = New EndpointAddress(baseAddresses(0).ToString & "/web")
            End Select
        Next

        logger.Info("Started service " & serviceType.ToString)

        Return serviceHostObj

    End Function

    ''' <summary>
    ''' Records an opened host under the write lock. The sender must be a ServiceHost, or DirectCast
    ''' throws InvalidCastException.
    ''' </summary>
    Private Shared Sub HostOpened(ByVal s As Object, ByVal e As EventArgs)
        _CurrentHostsLock.EnterWriteLock()
        Try
            _CurrentHosts.Add(DirectCast(s, ServiceHost))
        Finally
            _CurrentHostsLock.ExitWriteLock()
        End Try
    End Sub
End Class
