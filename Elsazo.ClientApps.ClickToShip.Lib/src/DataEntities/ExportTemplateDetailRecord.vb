' Maps an ExportTemplateDetails row that places one export field definition in a template.
' FieldOrder gives the field's position among that template's fields.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("ExportTemplateDetails", "ID", True)>
    Public Class ExportTemplateDetailRecord

        <ColumnInfoAttribute("ID")>
        Public Property ID As Integer

        <ColumnInfoAttribute("ExportTemplateID")>
        Public Property ExportTemplateID As Integer

        <ColumnInfoAttribute("ExportFieldDefinitionID")>
        Public Property ExportFieldDefinitionID As Integer

        <ColumnInfoAttribute("FieldOrder")>
        Public Property FieldOrder As Integer

    End Class
End Namespace
