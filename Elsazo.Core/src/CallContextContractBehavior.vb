' Attaches a client-side message inspector that sends one fixed CallContext with every outgoing
' request on a contract. The behavior keeps the context it was built with and hands it to a
' CallContextMessageInspector when the client runtime is set up. The dispatch, binding and
' validation hooks are empty, so service-side processing is unchanged.
Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels

Public Class CallContextContractBehavior
    Implements IContractBehavior

    Private _cc As CallContext

    Public Sub New(ByVal CallContext As CallContext)
        _cc = CallContext
    End Sub

    Public Sub AddBindingParameters(contractDescription As ContractDescription, endpoint As ServiceEndpoint,
                                    bindingParameters As BindingParameterCollection) _
        Implements IContractBehavior.AddBindingParameters
    End Sub


    Public Sub ApplyClientBehavior(contractDescription As ContractDescription, endpoint As ServiceEndpoint,
                                   clientRuntime As ClientRuntime) Implements IContractBehavior.ApplyClientBehavior

        ' If a CallContextMessageInspector is already present, no second one is added, so the
        ' header is not sent twice; the existing inspector keeps its own context.
        For Each mi In clientRuntime.MessageInspectors
            If TypeOf mi Is CallContextMessageInspector Then
                Exit Sub
            End If
        Next

        clientRuntime.MessageInspectors.Add(New CallContextMessageInspector(_cc))

    End Sub

    Public Sub ApplyDispatchBehavior(contractDescription As ContractDescription, endpoint As ServiceEndpoint,
                                     dispatchRuntime As DispatchRuntime) Implements IContractBehavior.ApplyDispatchBehavior
    End Sub

    Public Sub Validate(contractDescription As ContractDescription, endpoint As ServiceEndpoint) Implements IContractBehavior.Validate
    End Sub

End Class
