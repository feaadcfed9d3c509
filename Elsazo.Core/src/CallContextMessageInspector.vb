' Adds the CallContext it was given to each outgoing client request as a SOAP header named
' "callContext" in namespace "ns"; replies pass through untouched.
Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels

Public Class CallContextMessageInspector
    Implements IClientMessageInspector

    Private _cc As CallContext

    Public Sub New(ByVal CallContext As CallContext)
        _cc = CallContext
    End Sub

    Public Sub AfterReceiveReply(ByRef reply As Message, ByVal correlationState As Object) Implements IClientMessageInspector.AfterReceiveReply
    End Sub

    Public Function BeforeSendRequest(ByRef request As Message, ByVal channel As IClientChannel) As Object Implements IClientMessageInspector.BeforeSendRequest
        Dim head = New MessageHeader(Of CallContext)(_cc)

        request.Headers.Add(head.GetUntypedHeader("callContext", "ns"))

        ' No correlation state is needed, because AfterReceiveReply does nothing.
        BeforeSendRequest = Nothing

    End Function
End Class
