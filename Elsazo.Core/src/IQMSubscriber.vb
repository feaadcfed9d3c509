Imports System.ServiceModel
Imports System.Threading.Tasks
''' <summary>
''' Named IQMPublisher so that this Task-based form uses the same contract and operation names
''' as IQMPublisher, and either one can call the same endpoint.
''' </summary>
<ServiceContract(Name:="IQMPublisher")>
Public Interface IQMAsyncPublisher
	''' <summary>
	''' Send an async messasge to a endpoint topic, you can submit messages of various MessageTypeIDs to a single 
	''' endpoint, as long as the requirements of the Message Type Handler class are maintained 
	''' (for example, if you have a handler for messages of MessageTypeID 100, and messages of MessageTypeID 400,
	''' all part of your custom "Order" topic, then all messsages submitted to that endpoint must conform to the requirements of that 
	''' MessageTypeHandler)
	''' </summary>
	''' <param name="MessageTypeID">The type of message</param>
	''' <param name="MessageBody">the message to be sent</param>
	<OperationContract(IsOneWay:=True, Name:="Submit")>
	Function Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As String) As Task


	''' <summary>
	''' WCF needs a unique Name for each overload. These names must stay equal to the ones in
	''' IQMPublisher.
	''' </summary>
	<OperationContract(IsOneWay:=True, Name:="SubmitWithCorrelationId")>
	Function Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As String,
					ByVal CorrelationId As String) As Task


	''' <summary>
	''' Send an async messasge to a endpoint topic, you can submit messages of various MessageTypeIDs to a single 
	''' endpoint, as long as the requirements of the Message Type Handler class are maintained 
	''' (for example, if you have a handler for messages of MessageTypeID 100, and messages of MessageTypeID 400,
	''' all part of your custom "Order" topic, then all messsages submitted to that endpoint must conform to the requirements of that 
	''' MessageTypeHandler)
	''' </summary>
	''' <param name="MessageTypeID">The type of message</param>
	''' <param name="MessageBody">the message to be sent</param>
	<OperationContract(IsOneWay:=True, Name:="SubmitByteArray")>
	Function Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As Byte(),
					Optional ByVal Compressed As Boolean = False) As Task


	''' <summary>
	''' Compressed is optional and defaults to False.
	''' </summary>
	<OperationContract(IsOneWay:=True, Name:="SubmitByteArrayWithCorrelationId")>
	Function Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As Byte(),
					ByVal CorrelationId As String,
					Optional ByVal Compressed As Boolean = False) As Task


End Interface

''' <summary>
''' Every operation is one-way. The sender gets no reply or fault from the handler.
''' </summary>
<ServiceContract()>
Public Interface IQMPublisher

	''' <summary>
	''' Each Name here must match its counterpart in IQMAsyncPublisher, or the two contracts
	''' diverge.
	''' </summary>
	<OperationContract(IsOneWay:=True, Name:="Submit")>
	Sub Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As String)

	<OperationContract(IsOneWay:=True, Name:="SubmitWithCorrelationId")>
	Sub Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As String,
					ByVal CorrelationId As String)


	<OperationContract(IsOneWay:=True, Name:="SubmitByteArray")>
	Sub Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As Byte(),
					Optional ByVal Compressed As Boolean = False)

	<OperationContract(IsOneWay:=True, Name:="SubmitByteArrayWithCorrelationId")>
	Sub Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As Byte(),
					ByVal CorrelationId As String,
					Optional ByVal Compressed As Boolean = False)

	''' <summary>
	''' Headers is required. BasicProperties and CorrelationId default to Nothing, and
	''' Compressed defaults to False.
	''' </summary>
	<OperationContract(IsOneWay:=True, Name:="SubmitWithHeaders")>
	Sub Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As String,
					ByVal Headers As IDictionary(Of String, Object),
					Optional ByVal BasicProperties As QMBasicProperties = Nothing,
					Optional ByVal CorrelationId As String = Nothing,
					Optional ByVal Compressed As Boolean = False)

	<OperationContract(IsOneWay:=True, Name:="SubmitByteArrayWithHeaders")>
	Sub Submit(ByVal MessageTypeID As Int16,
					ByVal MessageBody As Byte(),
					ByVal Headers As IDictionary(Of String, Object),
					Optional ByVal BasicProperties As QMBasicProperties = Nothing,
					Optional ByVal CorrelationId As String = Nothing,
					Optional ByVal Compressed As Boolean = False)

End Interface


''' <summary>
''' Named IQMSubscriber, so this Task-based form is the same contract as IQMSubscriber.
''' </summary>
<ServiceContract(Name:="IQMSubscriber")>
Public Interface IQMAsyncSubscriber

	''' <summary>
	''' called before any messages are delivered
	''' </summary>
	''' <param name="MessageTypeID">the message type that will be delivered</param>
	<OperationContract()> _
	Function SessionStarted(ByVal MessageTypeID As Int16) As Task

	''' <summary>
	''' called when messages have stopped being delivered
	''' </summary>
	''' <param name="MessageTypeID">the message type that was delivered</param>
	<OperationContract()> _
	Function SessionEnded(ByVal MessageTypeID As Int16) As Task

	''' <summary>
	''' Delivers a message
	''' </summary>
	''' <param name="MessageTypeID">the type of the message</param>
	''' <param name="MessageID">the uniqueID of the message</param>
	''' <param name="MessageBody">the message being delivered</param>
	<OperationContract()> _
	Function Dispatch(ByVal MessageTypeID As Int16, ByVal MessageID As Guid, ByVal MessageBody As String) As Task(Of String)
End Interface


''' <summary>
''' Unlike publishing, these operations are request-reply. Dispatch returns a string to the
''' caller, and faults reach the caller.
''' </summary>
<ServiceContract()>
Public Interface IQMSubscriber

	''' <summary>
	''' called before any messages are delivered
	''' </summary>
	''' <param name="MessageTypeID">the message type that will be delivered</param>
	<OperationContract()> _
	Sub SessionStarted(ByVal MessageTypeID As Int16)

	''' <summary>
	''' called when messages have stopped being delivered
	''' </summary>
	''' <param name="MessageTypeID">the message type that was delivered</param>
	<OperationContract()> _
	Sub SessionEnded(ByVal MessageTypeID As Int16)

	''' <summary>
	''' Delivers a message
	''' </summary>
	''' <param name="MessageTypeID">the type of the message</param>
	''' <param name="MessageID">the uniqueID of the message</param>
	''' <param name="MessageBody">the message being delivered</param>
	<OperationContract()> _
	Function Dispatch(ByVal MessageTypeID As Int16, ByVal MessageID As Guid, ByVal MessageBody As String) As String
End Interface

''' <summary>
''' Has no Name override, so this is a contract separate from IQMSubscriber. Compressed is
''' passed with the bytes and defaults to False.
''' </summary>
<ServiceContract()>
Public Interface IQMBinarySubscriber
	''' <summary>
	''' called before any messages are delivered
	''' </summary>
	''' <param name="MessageTypeID">the message type that will be delivered</param>
	<OperationContract()> _
	Sub SessionStarted(ByVal MessageTypeID As Int16)

	''' <summary>
	''' called when messages have stopped being delivered
	''' </summary>
	''' <param name="MessageTypeID">the message type that was delivered</param>
	<OperationContract()> _
	Sub SessionEnded(ByVal MessageTypeID As Int16)

	''' <summary>
	''' Delivers a message
	''' </summary>
	''' <param name="MessageTypeID">the type of the message</param>
	''' <param name="MessageID">the uniqueID of the message</param>
	''' <param name="MessageBody">the message being delivered</param>
	<OperationContract()> _
	Function Dispatch(ByVal MessageTypeID As Int16, ByVal MessageID As Guid, ByVal MessageBody As Byte(), Optional ByVal Compressed As Boolean = False) As String
End Interface
