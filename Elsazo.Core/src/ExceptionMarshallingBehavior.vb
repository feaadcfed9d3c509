Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels

''' <summary>
''' Adds behavior which marshals exceptions across network boundaries.
''' </summary>
Public Class ExceptionMarshallingBehavior
    Implements IContractBehavior

    ''' <summary>
    ''' Contributes no binding parameters; this behavior acts only through the client and dispatch
    ''' hooks below.
    ''' </summary>
    Public Sub AddBindingParameters(contractDescription As System.ServiceModel.Description.ContractDescription, endpoint As System.ServiceModel.Description.ServiceEndpoint, bindingParameters As System.ServiceModel.Channels.BindingParameterCollection) Implements System.ServiceModel.Description.IContractBehavior.AddBindingParameters
        ' NOOP
    End Sub

    ''' <summary>
    ''' On the client proxy, hands the runtime to the private overload, which installs the inspector
    ''' that rethrows exceptions carried in fault replies.
    ''' </summary>
    Public Sub ApplyClientBehavior(contractDescription As System.ServiceModel.Description.ContractDescription, endpoint As System.ServiceModel.Description.ServiceEndpoint, clientRuntime As System.ServiceModel.Dispatcher.ClientRuntime) Implements System.ServiceModel.Description.IContractBehavior.ApplyClientBehavior
        ApplyClientBehavior(clientRuntime)
    End Sub

    ''' <summary>
    ''' On the service side, works on the channel dispatcher rather than the dispatch runtime,
    ''' because error handlers are registered per channel dispatcher.
    ''' </summary>
    Public Sub ApplyDispatchBehavior(contractDescription As System.ServiceModel.Description.ContractDescription, endpoint As System.ServiceModel.Description.ServiceEndpoint, dispatchRuntime As System.ServiceModel.Dispatcher.DispatchRuntime) Implements System.ServiceModel.Description.IContractBehavior.ApplyDispatchBehavior
        ApplyDispatchBehavior(dispatchRuntime.ChannelDispatcher)
    End Sub

    Public Sub Validate(contractDescription As System.ServiceModel.Description.ContractDescription, endpoint As System.ServiceModel.Description.ServiceEndpoint) Implements System.ServiceModel.Description.IContractBehavior.Validate
        ' NOOP
    End Sub

    ''' <summary>
    ''' Applying the behavior more than once must not stack inspectors, so the runtime is scanned
    ''' for an existing instance of this type first.
    ''' </summary>
    Private Sub ApplyClientBehavior(runtime As System.ServiceModel.Dispatcher.ClientRuntime)
        ' If the message inspector is already present, don't add it again
        Dim inspector As IClientMessageInspector
        For Each inspector In runtime.MessageInspectors
            If TypeOf inspector Is ExceptionMarshallingMessageInspector Then
                Return
            End If
        Next

        runtime.MessageInspectors.Add(New ExceptionMarshallingMessageInspector())
    End Sub

    Private Sub ApplyDispatchBehavior(dispatcher As System.ServiceModel.Dispatcher.ChannelDispatcher)
        ' If the error handler is already present, don't add it again
        Dim handler As IErrorHandler
        ' A channel dispatcher can serve several endpoints, so this behavior may reach the same
        ' dispatcher more than once; the scan keeps the handler list to one instance of this type.
        For Each handler In dispatcher.ErrorHandlers
            If TypeOf handler Is ExceptionMarshallingErrorHandler Then
                Return
            End If
        Next

        dispatcher.ErrorHandlers.Add(New ExceptionMarshallingErrorHandler())
    End Sub

End Class
