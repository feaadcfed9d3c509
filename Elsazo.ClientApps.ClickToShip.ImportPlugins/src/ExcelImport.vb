' Reads spreadsheet files through the NPOI library, locating the workbook through the FilePath
' property. Each public call reopens the file read-only, loads the workbook and closes the stream
' before returning, so nothing is cached between calls. Sheets act as tables: GetTablesList names
' them, GetColumnsList takes a sheet's first row as column names, and GetDataTable turns the rows
' below that row into a DataTable.
Imports System.IO
Imports NPOI.SS.UserModel
Imports Elsazo.ClientApps.ClickToShip.[Lib]

Public Class ExcelImport
    Inherits BaseImportPlugin

    Private _Tables As List(Of String)
    Private _Connection As System.Data.OleDb.OleDbConnection = Nothing
    Private _ConnectionString As String = "Provider={0};Data Source={1};Extended Properties=""Excel {2};IMEX=1;{3}{4}"

    Public Sub New()
        MyBase.New(Enums.ImportPluginTypeEnum.File)
    End Sub

    Public Overrides Function GetDataTable(Optional TableName As String = "", Optional Condition As DataEntities.TemplateConditionRecord = Nothing, Optional Value As Object = Nothing) As DataTable
        Dim filename As String = CStr(GetProperty("FilePath", False, Nothing))
        Dim table As DataTable = Nothing
        Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            ' WorkbookFactory chooses the workbook format from the stream contents, so both older
            ' and newer Excel formats load through the same path.
            Dim workbook As IWorkbook = WorkbookFactory.Create(fs)

            Dim sheet As ISheet

            ' An empty or omitted sheet name falls back to the first sheet, index 0.
            If String.IsNullOrEmpty(TableName) Then
                sheet = workbook.GetSheetAt(0)
            Else
                sheet = workbook.GetSheet(TableName)
            End If

            table = New DataTable(sheet.SheetName)
            Dim headerRow As IRow = sheet.GetRow(0)

            ' Each cell present in row 0 becomes a column named by its text; a sheet with no first
            ' row yields a table with no columns.
            If headerRow IsNot Nothing Then
                For Each cell As ICell In headerRow
                    table.Columns.Add(cell.ToString())
                Next
            End If

            For Each r As IRow In sheet
                ' The header is skipped by row number rather than by position, because the
                ' enumeration yields only rows that exist in the sheet.
                If r.RowNum = 0 Then
                    Continue For
                End If
                Dim dataRow As DataRow = table.NewRow()
                ' Values are placed by each cell's column index, so cells absent from a row leave
                ' that column as DBNull, and the index must fall within the columns created from
                ' the header.
                For Each cell As ICell In r
                    Select Case cell.CellType
                        Case CellType.Boolean
                            dataRow(cell.ColumnIndex) = cell.BooleanCellValue
                        Case CellType.String
                            dataRow(cell.ColumnIndex) = cell.StringCellValue
                        Case CellType.Numeric
                            ' Date-formatted numeric cells become short date strings in the
                            ' current culture rather than numbers; other numeric cells keep their
                            ' Double value.
                            If DateUtil.IsCellDateFormatted(cell) Then
                                dataRow(cell.ColumnIndex) = cell.DateCellValue.ToShortDateString
                            Else
                                dataRow(cell.ColumnIndex) = cell.NumericCellValue
                            End If
                        ' Blank, formula and error cells all become an empty string, so a
                        ' formula's computed result is not read here.
                        Case Else
                            dataRow(cell.ColumnIndex) = String.Empty
                    End Select
                Next
                table.Rows.Add(dataRow)
            Next
        End Using
        Return table
    End Function

    Public Overrides Function GetTablesList() As String()
        Dim filename As String = CStr(GetProperty("FilePath", False, Nothing))
        Dim Result As New List(Of String)
        Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim workbook As IWorkbook = WorkbookFactory.Create(fs)
            ' Sheets are listed in workbook order, the same order GetSheetAt(0) in GetDataTable
            ' relies on for its default.
            For index As Integer = 0 To workbook.NumberOfSheets - 1 Step 1
                Result.Add(workbook.GetSheetAt(index).SheetName)
            Next
        End Using
        Return Result.ToArray
    End Function

    Public Overrides Function GetColumnsList(TableName As String) As Dictionary(Of String, String)
        Dim filename As String = CStr(GetProperty("FilePath", False, Nothing))
        Dim Result As New Dictionary(Of String, String)
        Using fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim workbook As IWorkbook = WorkbookFactory.Create(fs)
            ' Unlike GetDataTable there is no first-sheet fallback here, so TableName has to name
            ' an existing sheet.
            Dim sheet As ISheet = workbook.GetSheet(TableName)
            Dim headerRow As IRow = sheet.GetRow(0)
            If headerRow IsNot Nothing Then
                For Each cell As ICell In headerRow
                    ' Only header names are known, so each type value is left empty; a repeated
                    ' header text makes Dictionary.Add throw.
                    Result.Add(cell.ToString(), String.Empty)
                Next
            End If
        End Using
        Return Result
    End Function

    Public Overrides Function GetDataSources() As String()
        Return Nothing
    End Function

    Public Overrides Function TestConnection() As Boolean
        Dim Result As Boolean = False
        Try
            Dim filename As String = CStr(GetProperty("FilePath", False, Nothing))
            ' This only opens the file for reading; it does not confirm that the contents form a
            ' readable workbook.
            Using f As New FileStream(filename, FileMode.Open, FileAccess.Read)
                Result = True
            End Using
        Catch ex As Exception
            Result = False
        End Try
        Return Result
    End Function

End Class
