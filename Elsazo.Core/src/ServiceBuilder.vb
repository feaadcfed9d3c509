Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Xml.XmlDictionaryReaderQuotas
Imports System.Runtime.CompilerServices

Public Class ServiceBuilder
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Normal WS * calls.  Used as a base call to extend with additional
    ''' extension methods to configure
    ''' 
    ''' </summary>
    ''' <param name="SecureTransport">Indicates if Transport Level Security is utilized through SSL</param>
    Public Shared Function CreateWSHttpBinding(Optional ByVal SecureTransport As Boolean = False) As WSHttpBinding
        Dim Binding As New WSHttpBinding()
        Binding.Security.Mode = If(SecureTransport, SecurityMode.Transport, SecurityMode.None)
        Binding.Security.Transport.ClientCredentialType = HttpClientCredentialType.None
        Binding.MaxReceivedMessageSize = Integer.MaxValue
        Binding.SendTimeout = TimeSpan.FromMinutes(10)
        Binding.ReceiveTimeout = TimeSpan.FromMinutes(10)
        Binding.ReaderQuotas = Max
        Binding.TransactionFlow = True
        Return Binding
    End Function

    ''' <summary>
    ''' Used for inter server communication
    ''' </summary>
    ''' <remarks>Normally used for inter sever communication.</remarks>
    Public Shared Function CreateNetTcpBinding(Optional ByVal SecureTransport As Boolean = False) As NetTcpBinding
        Dim Binding As New NetTcpBinding()
        Binding.Security.Mode = If(SecureTransport, SecurityMode.Transport, SecurityMode.None)
        Binding.MaxReceivedMessageSize = Integer.MaxValue
        Binding.SendTimeout = TimeSpan.FromMinutes(10)
        Binding.ReceiveTimeout = TimeSpan.FromMinutes(10)
        Binding.ReaderQuotas = Max
        Binding.TransferMode = TransferMode.Streamed
        Binding.TransactionFlow = True
        Binding.PortSharingEnabled = True
        Return Binding
    End Function

    ''' <summary>
    ''' Used for IPC comm
    ''' </summary>
    Public Shared Function CreateNamedPipeBinding(Optional ByVal SecureTransport As Boolean = False) As NetNamedPipeBinding
        Dim Binding As New NetNamedPipeBinding()
        Binding.Security.Mode = NetNamedPipeSecurityMode.None
        Binding.MaxReceivedMessageSize = Integer.MaxValue
        Binding.SendTimeout = TimeSpan.FromMinutes(10)
        Binding.ReceiveTimeout = TimeSpan.FromMinutes(10)
        Binding.ReaderQuotas = Max
        Binding.TransferMode = TransferMode.Streamed
        Binding.TransactionFlow = True
        Return Binding
    End Function

    ''' <summary>
    ''' Used for async communication.
    ''' </summary>
    Public Shared Function CreateNetMsmqBinding(Optional ByVal SecureTransport As Boolean = False) As NetMsmqBinding
        Dim Binding As New NetMsmqBinding()
        Binding.Security.Mode = If(SecureTransport, NetMsmqSecurityMode.Transport, NetMsmqSecurityMode.None)
        Binding.SendTimeout = TimeSpan.FromMinutes(10)
        Binding.ReceiveTimeout = TimeSpan.FromMinutes(10)
        Binding.MaxReceivedMessageSize = Integer.MaxValue
        Binding.ReaderQuotas = Max
        Binding.ReceiveErrorHandling = ReceiveErrorHandling.Drop
        Binding.ExactlyOnce = False
        Binding.Durable = True
        Return Binding
    End Function

    ''' <summary>
    ''' used by webservice support.  Uses SOAP 1.1
    ''' </summary>
    Public Shared Function CreateBasicHttpBinding(Optional ByVal SecureTransport As Boolean = False) As BasicHttpBinding
        Dim Binding As New BasicHttpBinding()
        Binding.Security.Mode = If(SecureTransport, BasicHttpSecurityMode.Transport, BasicHttpSecurityMode.None)
        Binding.MaxReceivedMessageSize = Integer.MaxValue
        Binding.SendTimeout = TimeSpan.FromMinutes(10)
        Binding.ReceiveTimeout = TimeSpan.FromMinutes(10)
        Binding.OpenTimeout = TimeSpan.FromMinutes(10)
        Binding.CloseTimeout = TimeSpan.FromMinutes(10)
        Binding.ReaderQuotas = Max
        Return Binding
    End Function

    ''' <summary>
    ''' Used for json support (WebHttpEndpoint)
    ''' </summary>
    Public Shared Function CreateWebHttpBinding(Optional ByVal SecureTransport As Boolean = False) As WebHttpBinding
        Dim Binding As New WebHttpBinding()
        Binding.Security.Mode = If(SecureTransport, WebHttpSecurityMode.Transport, WebHttpSecurityMode.None)
        Binding.MaxReceivedMessageSize = Integer.MaxValue
        Binding.SendTimeout = TimeSpan.FromMinutes(10)
        Binding.ReceiveTimeout = TimeSpan.FromMinutes(10)
        Binding.OpenTimeout = TimeSpan.FromMinutes(10)
        Binding.CloseTimeout = TimeSpan.FromMinutes(10)
        Binding.ReaderQuotas = Max
        Return Binding
    End Function

    ''' <summary>
    ''' Creates a url for a WSHttpEndpoint based off the hostname and the type name.
    ''' </summary>
    ''' <remarks>All WelraNo WSHttp servers encode port 8000 as the port throughout the enterprise.</remarks>
    Public Shared Function CreateWSHttpUri(ByVal HostName As String, ByVal TypeName As String) As Uri
        Return New Uri(String.Format("http://{0}:8000/{1}/", HostName, TypeName))
    End Function

    ''' <summary>
    ''' Creates a url for a NetTcpEndpoint based off the hostname and the type name.
    ''' </summary>
    Public Shared Function CreateNetTcpUri(ByVal HostName As String, ByVal TypeName As String) As Uri
        Return New Uri(String.Format("net.tcp://{0}/{1}/", HostName, TypeName))
    End Function

    ''' <summary>
    ''' Create a NetMsmqEndpoint based off the hostname and the type name
    ''' </summary>
    Public Shared Function CreateNetMsmqUri(ByVal HostName As String, ByVal TypeName As String) As Uri
        Return New Uri(String.Format("net.msmq://{0}/private/{1}", HostName, TypeName))
    End Function

    ''' <summary>
    ''' Creates a url for a BasicHttpEndpoint (webservice) based off the hostname and the type name.
    ''' </summary>
    Public Shared Function CreateBasicHttpUri(ByVal HostName As String, ByVal TypeName As String) As Uri
        Return New Uri(String.Format("http://{0}:8000/{1}/", HostName, TypeName))
    End Function

    ''' <summary>
    ''' Resets the MaxItemsInGraph property of a contract's operations.  Prevents errors caused from
    ''' the default setting that causes SOAP to only recognize the first 65K items in the Graph
    ''' </summary>
    Public Shared Sub ConfigureMaxItemsInObjectGraph(ByVal Contract As ContractDescription)
        For Each op In Contract.Operations
            Dim behavior As DataContractSerializerOperationBehavior = op.Behaviors.Find(Of DataContractSerializerOperationBehavior)()
            ' Mono's description of a client contract has no serializer behavior until one is added.
            If behavior Is Nothing Then
                behavior = New DataContractSerializerOperationBehavior(op)
                op.Behaviors.Add(behavior)
            End If
            behavior.MaxItemsInObjectGraph = Integer.MaxValue
            behavior.IgnoreExtensionDataObject = True
        Next
    End Sub

End Class
