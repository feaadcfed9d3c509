' Task-based WCF contract for receiving binary messages: session start and end notices per message
' type, and Dispatch of an optionally compressed body returning a string. It is published under
' the contract name IQMBinarySubscriber.
Imports System.ServiceModel

<ServiceContract(Name:="IQMBinarySubscriber")> _
Public Interface IQMAsyncBinarySubscriber

    <OperationContract()> _
    Function SessionStarted(MessageTypeID As Int16) As Task

    <OperationContract()> _
    Function SessionEnded(MessageTypeID As Int16) As Task

    <OperationContract()> _
    Function Dispatch(MessageTypeID As Int16, MessageID As Guid, MessageBody() As Byte, Optional Compressed As Boolean = False) As Task(Of String)

End Interface
