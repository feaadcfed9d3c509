Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels

''' <summary>
''' Puts an AuthProviderMessageInspector on the client, so every request through the endpoint
''' carries the user id and the authorization provider name as headers.
''' </summary>
<Obsolete()> _
Public Class AuthProviderBehavior
    Implements IContractBehavior

    ''' <summary>
    ''' The user id and provider name are fixed at construction, and each client runtime this
    ''' behavior is applied to gets its own inspector built from these same two values.
    ''' </summary>
    Private _UserID As String
    Private _AuthorizationProvider As String

    Public Sub New(ByVal UserID As String, ByVal AuthorizationProvider As String)
        _UserID = UserID
        _AuthorizationProvider = AuthorizationProvider
    End Sub

    ''' <summary>
    ''' Left empty: the behavior adds no binding parameters.
    ''' </summary>
    Public Sub AddBindingParameters(contractDescription As ContractDescription, endpoint As ServiceEndpoint,
                                    bindingParameters As BindingParameterCollection) _
        Implements IContractBehavior.AddBindingParameters
    End Sub

    ''' <summary>
    ''' WCF calls this while it builds the client runtime for the endpoint. Each call adds one more
    ''' inspector to the collection, so applying the behavior twice to the same runtime would add
    ''' two inspectors.
    ''' </summary>
    Public Sub ApplyClientBehavior(contractDescription As ContractDescription, endpoint As ServiceEndpoint,
                                   clientRuntime As ClientRuntime) Implements IContractBehavior.ApplyClientBehavior
        clientRuntime.MessageInspectors.Add(New AuthProviderMessageInspector(_UserID, _AuthorizationProvider))
    End Sub

    ''' <summary>
    ''' Left empty: the service side is not changed.
    ''' </summary>
    Public Sub ApplyDispatchBehavior(contractDescription As ContractDescription, endpoint As ServiceEndpoint,
                                     dispatchRuntime As DispatchRuntime) Implements IContractBehavior.ApplyDispatchBehavior
    End Sub

    ''' <summary>
    ''' Left empty: no check is made on the contract or endpoint.
    ''' </summary>
    Public Sub Validate(contractDescription As ContractDescription, endpoint As ServiceEndpoint) Implements IContractBehavior.Validate
    End Sub

End Class
