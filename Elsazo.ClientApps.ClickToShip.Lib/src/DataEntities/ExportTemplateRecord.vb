' Maps an ExportTemplates row keyed on ID: a named template with its creation date, the full path
' of its file, its export type, a numeric export option and whether a serial row number is
' included. ExportTemplateDetailRecord rows point back to it through ExportTemplateID.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("ExportTemplates", "ID", True)>
    Public Class ExportTemplateRecord

        <ColumnInfoAttribute("ID")>
        Public Property ID As Integer

        <ColumnInfoAttribute("Name")>
        Public Property Name As String

        <ColumnInfoAttribute("CreatedOn")>
        Public Property CreatedOn As Date

        <ColumnInfoAttribute("FileFullPath")>
        Public Property FileFullPath As String

        <ColumnInfoAttribute("ExportTypeID")>
        Public Property ExportTypeID As Integer

        <ColumnInfoAttribute("IncludeSerialRowNumber")>
        Public Property IncludeSerialRowNumber As Boolean

        <ColumnInfoAttribute("ExportOption")>
        Public Property ExportOption As Integer

    End Class
End Namespace
