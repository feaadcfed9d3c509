Namespace PresentationEntities
''' <summary>
''' A field chosen for an export template, with its place (1..n) among the exported columns.
''' </summary>
Public Class OrderedExportFieldRecordView

    Public Property ID As Integer

    Public Property Category As String

    Public Property DisplayName As String

    Public Property Order As Integer

End Class
End Namespace
