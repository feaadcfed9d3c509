' Stands in for DevExpress XtraReports.UI: the report with its bands, data source, calculated fields, rules and styles.
Namespace DevExpress.XtraReports.UI

    Public Class Band
        Inherits XRControl

        Public ReadOnly Property Controls As New List(Of XRControl)
        Public Property KeepTogether As Boolean
        Public Property Expanded As Boolean = True
    End Class

    ''' <summary>Printed once for each row of the data source.</summary>
    Public Class DetailBand
        Inherits Band
    End Class

    ''' <summary>Printed once, at the top of the first page.</summary>
    Public Class ReportHeaderBand
        Inherits Band
    End Class

    ''' <summary>Printed at the bottom of every page, above the bottom margin.</summary>
    Public Class PageFooterBand
        Inherits Band
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    ''' <summary>A column computed from the current row by Expression (see ReportExpression).</summary>
    Public Class CalculatedField
        Public Property Name As String
        Public Property Expression As String
    End Class

    Public Class FormattingRule
        Public Property Name As String
        Public Property Condition As String
    End Class

    Public Class XRControlStyle
        Public Property Name As String
    End Class

    ''' <summary>
    ''' A report: bands of controls bound to the rows of DataSource. CreateDocument lays the pages out
    ''' (ReportLayout.vb); Print, ShowPreviewDialog, ExportToPdf and ExportToImage use those pages.
    ''' Sizes and margins are in hundredths of an inch.
    ''' </summary>
    Public Class XtraReport
        Inherits Component
        Implements ISupportInitialize

        Private _DocumentCreated As Boolean
        Friend CurrentRow As Object

        Public ReadOnly Property Bands As New List(Of Band)
        Public ReadOnly Property CalculatedFields As New List(Of CalculatedField)
        Public ReadOnly Property FormattingRuleSheet As New List(Of FormattingRule)
        Public ReadOnly Property StyleSheet As New List(Of XRControlStyle)
        Public ReadOnly Property PrintingSystem As New XtraPrinting.PrintingSystem

        ''' <summary>A list, a BindingSource or a DataTable; each of its rows prints the detail band once.</summary>
        Public Property DataSource As Object
        Public Property Margins As New Printing.Margins(100, 100, 100, 100)
        Public Property PageWidth As Integer = 850
        Public Property PageHeight As Integer = 1100
        Public Property PaperKind As Printing.PaperKind = Printing.PaperKind.Letter
        Public Property Landscape As Boolean
        Public Property ShowPrintMarginsWarning As Boolean = True
        Public Property Version As String
        Public Property PrinterName As String

        ''' <summary>
        ''' The paper size. PageWidth and PageHeight hold the page as laid out, turned when Landscape
        ''' is set (a landscape A5 report has PageWidth 827 and PageHeight 583 and a paper of 583 by 827).
        ''' </summary>
        Public Property PageSize As Size
            Get
                Return If(Landscape, New Size(PageHeight, PageWidth), New Size(PageWidth, PageHeight))
            End Get
            Set(value As Size)
                PageWidth = If(Landscape, value.Height, value.Width)
                PageHeight = If(Landscape, value.Width, value.Height)
            End Set
        End Property

        ''' <summary>Whether the watermarks assigned to the pages are drawn.</summary>
        Public Property DrawWatermark As Boolean
            Get
                Return PrintingSystem.DrawWatermark
            End Get
            Set(value As Boolean)
                PrintingSystem.DrawWatermark = value
            End Set
        End Property

        Public ReadOnly Property Pages As List(Of XtraPrinting.Page)
            Get
                Return PrintingSystem.Pages
            End Get
        End Property

        Public Sub CreateDocument()
            ReportLayout.Build(Me)
            _DocumentCreated = True
        End Sub

        Public Sub Print()
            Output().Print()
        End Sub

        Public Sub ShowPreviewDialog()
            Output().ShowPreviewDialog()
        End Sub

        '''<summary>Asks for the printer and prints there; nothing is printed when the dialog is cancelled.</summary>
        Public Sub PrintDialog()
            Using dialog As New System.Windows.Forms.PrintDialog With {.UseEXDialog = True}
                If Not String.IsNullOrEmpty(PrinterName) Then dialog.PrinterSettings.PrinterName = PrinterName
                If dialog.ShowDialog() = DialogResult.OK Then
                    PrinterName = dialog.PrinterSettings.PrinterName
                    Print()
                End If
            End Using
        End Sub

        Public Sub ExportToPdf(path As String)
            Output().ExportToPdf(path)
        End Sub

        Public Sub ExportToImage(path As String)
            Output().ExportToImage(path)
        End Sub

        ''' <summary>The printing system with the pages laid out (once) and this report's printer and orientation.</summary>
        Private Function Output() As XtraPrinting.PrintingSystem
            If Not _DocumentCreated Then CreateDocument()
            PrintingSystem.PrinterName = PrinterName
            PrintingSystem.Landscape = Landscape
            Return PrintingSystem
        End Function

        ''' <summary>The value of a column or calculated field in the row being printed.</summary>
        Public Function GetCurrentColumnValue(columnName As String) As Object
            Dim field = CalculatedFields.Find(Function(f) String.Equals(f.Name, columnName, StringComparison.OrdinalIgnoreCase))
            If field IsNot Nothing Then Return New ReportExpression(field.Expression, AddressOf GetCurrentColumnValue).Evaluate()
            If CurrentRow Is Nothing Then Return Nothing
            Dim column = TypeDescriptor.GetProperties(CurrentRow).Find(columnName, True)
            Return If(column Is Nothing, Nothing, column.GetValue(CurrentRow))
        End Function

        ''' <summary>The rows of DataSource; a report without one prints its detail band once.</summary>
        Friend Function DataRows() As IList
            Dim source = DataSource
            If TypeOf source Is IListSource Then source = DirectCast(source, IListSource).GetList()
            If source Is Nothing Then Return New Object() {Nothing}
            If TypeOf source Is IEnumerable Then Return DirectCast(source, IEnumerable).Cast(Of Object).ToList()
            Return New Object() {source}
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
