Imports System.IO
Imports System.Runtime.Serialization
Imports System.Text

Namespace Networking

    ''' <summary>
    ''' Sends a call made through a CoreClient in Messaging mode to the queue manager
    ''' (IQMPublisher), as one message that a subscriber can replay.
    ''' </summary>
    Public NotInheritable Class QmPublisher

        ''' <summary>
        ''' The message type under which CoreClient calls are published.
        ''' </summary>
        Public Const CoreClientCallMessageType As Int16 = 1

        ''' <summary>
        ''' The body is the contract name, the method name and the arguments, written by the
        ''' NetDataContractSerializer; the call id goes as the correlation id.
        ''' </summary>
        Public Shared Sub PublishCoreClientMessagingInstanceCall(ByVal CallId As String, ByVal ContractName As String,
                                                                 ByVal MethodName As String, ByVal Args As Object())
            Dim body As String
            Using ms As New MemoryStream()
                Dim serializer As New NetDataContractSerializer()
                serializer.WriteObject(ms, New Object() {ContractName, MethodName, Args})
                body = Encoding.UTF8.GetString(ms.ToArray())
            End Using
            Using client As New CoreClient(Of IQMPublisher)(GetType(IQMPublisher).FullName)
                client.Instance.Submit(CoreClientCallMessageType, body, CallId)
            End Using
        End Sub

    End Class

End Namespace
