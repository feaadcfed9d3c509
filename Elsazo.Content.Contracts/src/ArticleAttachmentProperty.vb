''' <summary>
''' Holds one culture-specific property value of a named attachment, tied to its article by Guid
''' rather than integer ID.
''' </summary>
Public Class ArticleAttachmentProperty
	Public Property ID() As Integer

	Public Property ArticleGUID() As Guid

	Public Property AttachName() As String

	Public Property PropNameID() As Integer

	Public Property PropValue() As String

	Public Property Culture() As String

	Public Property TS() As Date


	Public Property AttachmentPropertyName() As ArticleAttachmentPropertyName
End Class
