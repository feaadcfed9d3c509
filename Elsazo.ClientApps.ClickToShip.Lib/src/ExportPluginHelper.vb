' Writes records to a spreadsheet or CSV file described by an export template. Export first builds
' one ordered field list by joining the export type's field definitions with the caller's headers
' and the template details. That list then drives the header row, every data cell and the column
' auto-fit, so the three stay aligned. Row 1 holds headers, and each record fills one following
' row, with an optional leading serial-number column. The template's ExportOption picks the output
' format.
Imports System.IO
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework

Public Class ExportPluginHelper
    Public Shared Sub Export(Of T)(Records As List(Of T), FullExportTemplateRecord As FullExportTemplateRecord, _
                                   ColumnsHeaders As List(Of Tuple(Of Integer, String)))

        ' Inner joins keep only fields present in all three sources, so a definition with no
        ' header tuple or no template detail is dropped. A field ID repeated in ColumnsHeaders or
        ' Details yields one column per match.
        Dim SorttedFieldDefinitions =
                (From _Field As ExportFieldDefinitionRecord In ExportService.SearchExportFieldDefinitions(New SearchOptions("ExportTypeID", FullExportTemplateRecord.Template.ExportTypeID)) Join _ColumnHeader As Tuple(Of Integer, String) In ColumnsHeaders On _Field.ID Equals _ColumnHeader.Item1
                 Join _Detail In FullExportTemplateRecord.Details On _Field.ID Equals _Detail.ExportFieldDefinitionID
                 Order By _Detail.FieldOrder
                 Select HeaderText = _ColumnHeader.Item2, ExportFieldDefinitionRecord = _Field).ToList

        ' Deleting the file first means the package starts from an empty workbook instead of
        ' opening the old file at this path.
        If File.Exists(FullExportTemplateRecord.Template.FileFullPath) Then File.Delete(FullExportTemplateRecord.Template.FileFullPath)

        Using p As New OfficeOpenXml.ExcelPackage(New FileInfo(FullExportTemplateRecord.Template.FileFullPath))

            p.Workbook.Properties.Author = "ClickToShip"
            p.Workbook.Properties.Title = "ClickToShip"

            Dim ws As OfficeOpenXml.ExcelWorksheet = p.Workbook.Worksheets.Add(FullExportTemplateRecord.Template.Name)

            Dim CurrentRow As Integer = 1
            Dim CurrentCell As Integer = 1


            If FullExportTemplateRecord.Template.IncludeSerialRowNumber Then
                ws.Cells(CurrentRow, CurrentCell).Value = "#"
                CurrentCell += 1
            End If

            For Each Item In SorttedFieldDefinitions
                ws.Cells(CurrentRow, CurrentCell).Value = Item.HeaderText
                CurrentCell += 1
            Next

            For Each Record In Records
                CurrentRow += 1
                CurrentCell = 1
                If FullExportTemplateRecord.Template.IncludeSerialRowNumber Then
                    ' Row 1 is the header, so the first record, at row 2, gets serial 1.
                    ws.Cells(CurrentRow, CurrentCell).Value = CurrentRow - 1
                    CurrentCell += 1
                End If
                For Each Item In SorttedFieldDefinitions
                    ' TS and Ship_Date are written as text in the form yyyy-MM-dd HH:mm:ss, or as
                    ' an empty string when the value is Nothing, and the TS case reads the
                    ' property named Ts. Every other field is copied as the raw property value
                    ' named by FieldName.
                    Select Case Item.ExportFieldDefinitionRecord.FieldName
                        Case "TS"
                            If Record.GetPropertyValue("Ts") <> Nothing Then
                                Dim DateValue As Date = CDate(Convert.ToString(Record.GetPropertyValue("Ts")))
                                ws.Cells(CurrentRow, CurrentCell).Value = DateValue.ToString("yyyy-MM-dd HH:mm:ss")
                            Else
                                ws.Cells(CurrentRow, CurrentCell).Value = String.Empty
                            End If
                        Case "Ship_Date"
                            If Record.GetPropertyValue("Ship_Date") <> Nothing Then
                                Dim DateValue As Date = CDate(Convert.ToString(Record.GetPropertyValue("Ship_Date")))
                                ws.Cells(CurrentRow, CurrentCell).Value = DateValue.ToString("yyyy-MM-dd HH:mm:ss")
                            Else
                                ws.Cells(CurrentRow, CurrentCell).Value = String.Empty
                            End If

                        Case Else
                            ws.Cells(CurrentRow, CurrentCell).Value = Record.GetPropertyValue(Item.ExportFieldDefinitionRecord.FieldName)
                    End Select


                    CurrentCell += 1
                Next
            Next

            ' Widths are fitted over the header layout: the serial column first when it is
            ' enabled, then one column per sorted field.
            CurrentCell = 1
            If FullExportTemplateRecord.Template.IncludeSerialRowNumber Then
                ws.Column(CurrentCell).AutoFit()
                CurrentCell += 1
            End If

            For Each Item In SorttedFieldDefinitions
                ws.Column(CurrentCell).AutoFit()
                CurrentCell += 1
            Next


            ' Excel saves the package to FileFullPath, while CSV writes the bytes from
            ' ConvertToCsv to that same path instead. Any other option saves nothing, leaving no
            ' file, since it was deleted above.
            Select Case FullExportTemplateRecord.Template.ExportOption
                Case Enums.ExportOption.Excel
                    p.Save()
                Case Enums.ExportOption.CSV
                    File.WriteAllBytes(FullExportTemplateRecord.Template.FileFullPath, p.ConvertToCsv)
            End Select

        End Using
    End Sub
End Class
