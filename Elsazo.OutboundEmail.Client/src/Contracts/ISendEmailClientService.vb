' Client-facing counterpart of ISendEmailService, without a ServiceContract attribute, that adds a
' SendEmails method for a list of emails sharing one TemplateData, source system and logging flag.
Namespace Contracts
Public Interface ISendEmailClientService

    Sub SendEmail(ByVal Email As Contracts.Email,
                  ByVal TemplateData As Contracts.TemplateData,
                  ByVal SourceSystem As Integer,
                  ByVal LogOnSuccess As Boolean)

    Sub SendEmails(ByVal Emails As List(Of Contracts.Email),
                  ByVal TemplateData As Contracts.TemplateData,
                  ByVal SourceSystem As Integer,
                  ByVal LogOnSuccess As Boolean)

    ''' <summary>
    ''' Overload with a RegistryKey, matching the extra argument PSendEmailsClient accepts and, when
    ''' non-empty, puts into its CoreClient configuration.
    ''' </summary>
    Sub SendEmails(ByVal Emails As List(Of Contracts.Email),
                  ByVal TemplateData As Contracts.TemplateData,
                  ByVal SourceSystem As Integer,
                  ByVal LogOnSuccess As Boolean,
                  ByVal RegistryKey As String)


    Sub SendTemplateEmail(ByVal Email As Contracts.Email,
                  ByVal TemplateData As Contracts.TemplateData,
                  ByVal SourceSystem As Integer,
                  ByVal LogOnSuccess As Boolean,
                  ByVal SelectorExternalReferece As String,
                  ByVal SelectorType As Integer,
                  ByVal SelectorSystem As Integer)
End Interface
End Namespace
