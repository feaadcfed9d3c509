' Maps an ExportTypes row: an export type's ID and description, plus the name of the class that
' performs the export.
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Windows.Forms

Namespace DataEntities

    <TableInfoAttribute("ExportTypes", "ID", False)>
    Public Class ExportTypeRecord

        <ColumnInfoAttribute("ID")>
        Public Property ID As Integer

        <ColumnInfoAttribute("Description")>
        Public Property Description As String

        <ColumnInfoAttribute("ExporterClassName")>
        Public Property ExporterClassName As String

    End Class
End Namespace
