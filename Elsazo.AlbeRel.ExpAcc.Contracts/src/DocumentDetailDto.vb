''' <summary>
''' A document detail, as IDocumentService.SearchDocumentDetailsDto returns it. No caller reads a member of it yet.
''' </summary>
Public Class DocumentDetailDto
End Class
