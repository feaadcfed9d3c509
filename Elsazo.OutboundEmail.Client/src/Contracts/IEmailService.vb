' WCF contract for reading template-based email content: one operation returns an email body for a
' template GUID with optional parameter strings, and another searches email templates with
' optional ordering and paging.
Imports Elsazo.Core
Imports System.ServiceModel

Namespace Contracts
<ServiceContract()> Public Interface IEmailService

    <OperationContract()> Function GetEmailBodyByGUID(ByVal TemplateGUID As Guid, Optional ByVal TemplateParameters As String() = Nothing) As String
    <OperationContract()> Function SearchEmailTemplates(ByVal SearchQuery As SearchQuery,
                                                  Optional ByVal OrderByList As IList(Of OrderByOptions) = Nothing,
                                                  Optional ByVal PageSize As Integer = 0,
                                                  Optional ByVal PageIndex As Integer = 0,
                                                  Optional ByVal RecordCount As Integer = 0) As List(Of EmailTemplate)

End Interface
End Namespace
