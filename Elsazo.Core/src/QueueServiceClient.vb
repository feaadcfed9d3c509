Imports Microsoft.Win32

Public Class QueueServiceClient(Of TContract As Class)
    Inherits CoreClient(Of TContract)

    Public Sub New(ByVal ServiceUri As Uri, ByVal LocalQueueName As String)
        MyBase.New(BuildQueueUri(ServiceUri, LocalQueueName), Nothing, Nothing)
    End Sub

    Public Sub New(ByVal ServiceUri As Uri, ByVal LocalQueueName As String, ByVal Binding As ServiceModel.NetMsmqBinding)
        MyBase.New(BuildQueueUri(ServiceUri, LocalQueueName), Binding, Nothing)
    End Sub

    Public Sub New(ByVal RegistryKey As String, ByVal Binding As ServiceModel.NetMsmqBinding)
        MyBase.New(BuildQueueUri(RegistryKey), Binding, Nothing)
    End Sub

    Public Sub New(ByVal RegistryKey As String)
        MyBase.New(BuildQueueUri(RegistryKey), Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Passes a service type to the base instead of an address, so no queue URI is resolved.
    ''' </summary>
    Protected Sub New(ByVal ServiceType As Type)
        MyBase.New(ServiceType, Nothing)
    End Sub

    ''' <summary>
    ''' Shared because it is evaluated in the MyBase.New argument, before the instance exists. The
    ''' same key name configures the ILBService client and locates the registry subkey. OpenSubKey
    ''' returns Nothing when that subkey is absent, and key.GetValue then throws.
    ''' </summary>
    Private Shared Function BuildQueueUri(ByVal LBServiceRegistryKeyName As String) As Uri

        Using client As New CoreClient(Of ILBService)(LBServiceRegistryKeyName, Nothing, Nothing)
            Dim service As ILBService = client.Instance
            Dim lbHost As String = service.GetCurrentHost()
            Using key As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(_regroot & LBServiceRegistryKeyName, False)
                Return New Uri("net.msmq://" & lbHost & "/private/" & key.GetValue("LocalQueueName"))
            End Using
        End Using

    End Function

    Private Shared Function BuildQueueUri(ByVal ServiceUri As Uri, ByVal LocalQueueName As String) As Uri

        Using client As New CoreClient(Of ILBService)(ServiceUri, Nothing, Nothing)
            Dim service As ILBService = client.Instance
            Dim lbHost As String = service.GetCurrentHost()
            Return New Uri("net.msmq://" & lbHost & "/private/" & LocalQueueName)
        End Using

    End Function

End Class
