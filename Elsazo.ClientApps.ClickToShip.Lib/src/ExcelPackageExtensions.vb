Imports System.Runtime.CompilerServices
Imports System.Text
Imports OfficeOpenXml

''' <summary>
''' Extensions on EPPlus packages used by the export plugins.
''' </summary>
Module ExcelPackageExtensions

    ''' <summary>
    ''' The first worksheet as comma-separated UTF-8 text, one line per row of its used range.
    ''' Values holding a comma, a quote or a line break are quoted, with quotes doubled.
    ''' </summary>
    <Extension()>
    Public Function ConvertToCsv(Package As ExcelPackage) As Byte()
        Dim sb As New StringBuilder
        Dim ws As ExcelWorksheet = Package.Workbook.Worksheets.FirstOrDefault
        If ws IsNot Nothing AndAlso ws.Dimension IsNot Nothing Then
            For Row As Integer = ws.Dimension.Start.Row To ws.Dimension.End.Row
                Dim Values As New List(Of String)
                For Col As Integer = ws.Dimension.Start.Column To ws.Dimension.End.Column
                    Dim Text As String = Convert.ToString(ws.Cells(Row, Col).Value)
                    If Text.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                        Text = """" & Text.Replace("""", """""") & """"
                    End If
                    Values.Add(Text)
                Next
                sb.AppendLine(String.Join(",", Values))
            Next
        End If
        Return Encoding.UTF8.GetBytes(sb.ToString)
    End Function

End Module
