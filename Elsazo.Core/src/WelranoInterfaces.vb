' Contracts for a document interchange pipeline: handlers and maps that take an input document
' with a log record and subscriber properties, a WCF Submit operation, and receivers that list,
' fetch and delete documents. Handle and Map report success as a Boolean and return their output
' through a ByRef argument, and ErrorDescription explains a failed Map.
Imports System.ServiceModel

Public Interface IWelranoDocumentHandler_V_4
    Function Handle(ByVal InputDocument As String, ByVal OutputDocument As String, ByVal InterchangeLogRecord As WelranoInterchangeLogRecord, ByVal SubscriberProperties As Dictionary(Of String, String), ByRef Response As String) As Boolean
    ReadOnly Property TemplateGuid As Guid
End Interface

Public Interface IWelranoDocumentMap_V_3
    Function Map(ByVal InputDocument As String, ByRef OutputDocument As String, ByVal InterchangeLogRecord As WelranoInterchangeLogRecord, ByVal SubscriberProperties As Dictionary(Of String, String)) As Boolean
    ReadOnly Property ErrorDescription As String
End Interface

<ServiceContract()> _
Public Interface IWelranoInterchange
    ''' <summary>
    ''' No client transaction flows into Submit. Omitted arguments default to subscriber 0, an empty
    ''' file name and the NativeCall channel.
    ''' </summary>
    <OperationContract()> _
    <TransactionFlow(TransactionFlowOption.NotAllowed)> _
    Function Submit(ByVal InputDocument As String, Optional ByVal SubscriberId As Integer = 0, Optional ByVal FileName As String = "", Optional ByVal Channel As WelranoInterchangeChannel = WelranoInterchangeChannel.NativeCall) As Task(Of CallResponse(Of String))
End Interface

Public Interface IWelranoReceiveDocument_V_3
    Sub Init(ByVal SubscriberID As Integer, ByVal SubscriberProperties As Dictionary(Of String, String))
    Function Query() As IList(Of String)
    Function Retrieve(ByVal ID As String) As String
    Sub Delete(ByVal ID As String)
    Function GetCommandLog() As String
    Sub Finish()
End Interface
