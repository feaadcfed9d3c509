Imports System.ServiceModel

Imports System.Runtime.Serialization

Namespace Workflow
''' <summary>
''' EnumMember on each value lets WCF serialize the mode. A value added without it cannot be sent
''' over the wire.
''' </summary>
<DataContract()>
Public Enum FormCancelMode
	''' <summary>
	''' The form was the Secondary form in a ProcessType
	''' and it was returned to the Submitter of the original primary form
	''' </summary>
	<EnumMember()>
	FormReturned
	''' <summary>
	''' The form was marked as deleted, it will no longer be visible to anyone but 
	''' we keep a copy
	''' </summary>
	<EnumMember()>
	FormMarkedAsDeleted
	''' <summary>
	''' The form was completely deleted
	''' </summary>
	<EnumMember()>
	FormDeleted
End Enum
''' <summary>
''' Each action takes the entity plus the acting user and comment. DelegateTo and ConsultWith also
''' take the target user.
''' </summary>
<ServiceContract()>
Public Interface IWorkflowForm

	<OperationContract()> _
	Sub SaveForm(ByVal WorkflowEntity As WorkflowEntity, ByVal PerformedByUserID As String, ByVal PerformedByUserComment As String)

	<OperationContract()> _
	Sub SendForm(ByVal WorkflowEntity As WorkflowEntity, ByVal PerformedByUserID As String, ByVal PerformedByUserComment As String)

    <OperationContract()> _
    Sub Approve(ByVal WorkflowEntity As WorkflowEntity, ByVal PerformedByUserID As String, ByVal PerformedByUserComment As String)

    <OperationContract()> _
    Sub Reject(ByVal WorkflowEntity As WorkflowEntity, ByVal PerformedByUserID As String, ByVal PerformedByUserComment As String)

	<OperationContract()> _
	Sub DelegateTo(ByVal WorkflowEntity As WorkflowEntity, ByVal DelegatedToUserID As String, ByVal PerformedByUserID As String, ByVal PerformedByUserComment As String)

	<OperationContract()> _
	Sub ConsultWith(ByVal WorkflowEntity As WorkflowEntity, ByVal ConsultedWithUserID As String, ByVal PerformedByUserID As String, ByVal PerformedByUserComment As String)

    <OperationContract()> _
    Sub Cancel(ByVal WorkflowEntity As WorkflowEntity, ByVal PerformedByUserID As String, ByVal PerformedByUserComment As String, ByVal Mode As FormCancelMode)

    <OperationContract()> _
    Sub SetWorkflowEntity(ByVal WorkflowEntity As WorkflowEntity, ByVal PerformedByUserID As String)

    ''' <summary>
    ''' ByRef lets the service fill the caller's entity. WCF sends it back as a ref parameter.
    ''' </summary>
    <OperationContract()> _
    Sub GetWorkflowEntity(ByRef WorkflowEntity As WorkflowEntity)

End Interface

''' <summary>
''' Inherits IWorkflowForm, so a discount endpoint exposes every form operation plus approver
''' lookup.
''' </summary>
<ServiceContract()>
Public Interface IWorkflowFormDiscount
    Inherits IWorkflowForm

    ''' <summary>
    ''' Both arguments are ByRef, so the entity and the approver map round-trip.
    ''' </summary>
    <OperationContract()> _
    Sub GetWorkflowApprovers(ByRef WorkflowEntity As WorkflowEntity, ByRef Approvers As Dictionary(Of String, String))

End Interface

End Namespace
