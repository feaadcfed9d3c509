Namespace PresentationEntities
''' <summary>
''' An export field as the template setup grid shows it: category, display name and header text
''' from the resources, and whether the template uses it.
''' </summary>
Public Class ExportFieldDefinitionRecordView
    Inherits Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ExportFieldDefinitionRecord

    Public Property Category As String

    Public Property DisplayName As String

    Public Property HeaderText As String

    Public Property Selected As Boolean

End Class
End Namespace
