' Maps an ExportFieldDefinitions row: one field that can be exported for the export type given by
' ExportTypeID, grouped under a category ID.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("ExportFieldDefinitions", "ID", False)>
    Public Class ExportFieldDefinitionRecord
        <ColumnInfoAttribute("ID")>
        Public Property ID As Integer

        <ColumnInfoAttribute("ExportTypeID")>
        Public Property ExportTypeID As Integer

        <ColumnInfoAttribute("FieldName")>
        Public Property FieldName As String

        <ColumnInfoAttribute("FieldCategoryID")>
        Public Property FieldCategoryID As Integer

    End Class
End Namespace
