Namespace Contracts
''' <summary>
''' A stored e-mail template, as IEmailService.SearchEmailTemplates returns it. No caller reads a
''' member of it yet.
''' </summary>
<System.Runtime.Serialization.DataContract()> _
Public Class EmailTemplate
End Class
End Namespace
