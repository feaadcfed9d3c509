' Declares the WCF send contract in two shapes: ISendEmailService with plain Subs and
' ISendEmailServiceAsync with Task-returning Functions. The async interface carries the contract
' Name "ISendEmailService" and the same operation Names, so both describe one wire contract and a
' proxy built from either reaches the same service operations.
Imports System.Threading.Tasks
Imports System.ServiceModel

Namespace Contracts
<ServiceContract()> Public Interface ISendEmailService

    ''' <summary>
    ''' IsOneWay means the call returns once the message is sent; no reply and no fault from the
    ''' service's own processing comes back to the caller.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Name:="SendEmail")> Sub SendEmail(ByVal Email As Email,
                           ByVal TemplateData As TemplateData,
                           ByVal SourceSystem As Integer,
                           ByVal LogOnSuccess As Boolean)


    <OperationContract(IsOneWay:=True, Name:="PSendTemplateEmail")> Sub PSendTemplateEmail(ByVal Email As Email,
                                ByVal TemplateData As TemplateData,
                                ByVal SourceSystem As Integer,
                                ByVal LogOnSuccess As Boolean,
                                ByVal SelectorExternalReferece As String,
                                ByVal SelectorType As Integer,
                                ByVal SelectorSystem As Integer)

End Interface
<ServiceContract(Name:="ISendEmailService")> Public Interface ISendEmailServiceAsync

    ''' <summary>
    ''' The Task tracks only the sending of the one-way message, not the service's handling of the
    ''' email.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Name:="SendEmail")> Function SendEmail(ByVal Email As Email,
                           ByVal TemplateData As TemplateData,
                           ByVal SourceSystem As Integer,
                           ByVal LogOnSuccess As Boolean) As Task

    <OperationContract(IsOneWay:=True, Name:="PSendTemplateEmail")> Function PSendTemplateEmail(ByVal Email As Email,
                        ByVal TemplateData As TemplateData,
                        ByVal SourceSystem As Integer,
                        ByVal LogOnSuccess As Boolean,
                        ByVal SelectorExternalReferece As String,
                        ByVal SelectorType As Integer,
                        ByVal SelectorSystem As Integer) As Task

End Interface
End Namespace
