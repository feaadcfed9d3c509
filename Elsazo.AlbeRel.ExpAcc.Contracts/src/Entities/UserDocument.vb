Namespace Entities
''' <summary>
''' A document of a user, as IDocumentService.SearchUsersDocuments returns it. No caller reads a member of it yet.
''' </summary>
Public Class UserDocument
End Class
End Namespace
