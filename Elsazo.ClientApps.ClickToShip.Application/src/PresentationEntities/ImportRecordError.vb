Namespace PresentationEntities
''' <summary>
''' One failed check of the imported data: the field's display name and the message.
''' </summary>
Public Class ImportRecordError

    Public Property FieldName As String

    Public Property ErrorMessage As String

End Class
End Namespace
