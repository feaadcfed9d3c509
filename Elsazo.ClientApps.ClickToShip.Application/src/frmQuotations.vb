' Lists all saved quotations in a grid and lets the user view, print or delete them. On load,
' records are fetched with default search options into a form-level list, which is then bound to
' the grid. Deleting refetches and rebinds, so the grid reflects the stored state. View and print
' act only on the first selected data row, while delete acts on every selected data row. The
' keyboard, double-click and toolbar handlers all route to these same three routines.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib
Imports DevExpress.XtraReports.UI

Partial Public Class frmQuotations

#Region "NestedCode"
#End Region

#Region "Enums"
#End Region

#Region "Events to Raise"
#End Region

#Region "Constants"
#End Region

#Region "Class Variables"
    ''' <summary>
    ''' Holds the last fetched quote headers and is replaced wholesale on each load rather than
    ''' edited in place.
    ''' </summary>
    Private _QuoteHeaderRecords As List(Of QuoteHeaderRecord) = Nothing
#End Region

#Region "Public Properties"
#End Region

#Region "Constructors"
#End Region

#Region "Form Control Events"

    ''' <summary>
    ''' Load must run before bind, because binding uses the list that loading fills.
    ''' </summary>
    Private Sub frmQuotations_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LoadQuotes()
        BindQuotes()
    End Sub

#End Region

#Region "Subs and Functions"
    Private Sub LoadQuotes()
        _QuoteHeaderRecords = QuotesService.GetAll(New SearchOptions())
    End Sub

    Private Sub DeleteQuotes()
        ' Group row handles are dropped so that only data rows are cast to QuoteHeaderRecord
        ' below.
        Dim Rows As List(Of Integer) = gvQuotations.GetSelectedRows.Where(Function(RowHandle) Not gvQuotations.IsGroupRow(RowHandle)).ToList()
        ' Nothing happens when no data row is selected, and the prompt defaults to No, so pressing
        ' Enter on it cancels the delete.
        If Rows.Count > 0 AndAlso MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim QuoteIDs As New List(Of Integer)
            For Each RowIndex As Integer In Rows
                QuoteIDs.Add(CType(gvQuotations.GetRow(RowIndex), QuoteHeaderRecord).ID)
            Next
            ' All selected IDs go to the service in one call, and the list is then reloaded from
            ' the service instead of rows being removed locally.
            QuotesService.DeleteAll(QuoteIDs)
            LoadQuotes()
            BindQuotes()
        End If
    End Sub

    Private Sub ViewQuote()
        Dim Rows As List(Of Integer) = gvQuotations.GetSelectedRows.Where(Function(RowHandle) Not gvQuotations.IsGroupRow(RowHandle)).ToList
        If Rows.Count > 0 Then
            ' When several rows are selected, only the first in the selection list is opened.
            Dim QuoteHeaderID As Integer = CType(gvQuotations.GetRow(Rows.First), QuoteHeaderRecord).ID
            Using frmView As New frmQuotationsView
                frmView.QuoteHeaderID = QuoteHeaderID
                frmView.ShowDialog(Me)
            End Using
        End If
    End Sub

    Private Sub PrintQuote()
        Dim Rows As List(Of Integer) = gvQuotations.GetSelectedRows.Where(Function(RowHandle) Not gvQuotations.IsGroupRow(RowHandle)).ToList
        If Rows.Count > 0 Then
            Dim QuoteHeaderID As Integer = CType(gvQuotations.GetRow(Rows.First), QuoteHeaderRecord).ID
            ' The report is disposed once the modal preview closes.
            Using QuoteReport = QuotesService.GetQuotationReport(QuoteHeaderID)
                QuoteReport.ShowPreviewDialog()
            End Using
        End If
    End Sub

    Private Sub BindQuotes()
        gcQuotations.DataSource = _QuoteHeaderRecords
        ' Makes the grid re-read the bound list so it shows the freshly loaded records.
        gcQuotations.RefreshDataSource()
    End Sub

#End Region

#Region "Class Events"
#End Region

#Region "Handles"
    Private Sub gvQuotations_KeyDown(sender As Object, e As KeyEventArgs) Handles gvQuotations.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ViewQuote()
                ' Marking the key as handled stops the grid from also processing Enter or Delete
                ' itself.
                e.Handled = True
            Case Keys.Delete
                DeleteQuotes()
                e.Handled = True
        End Select
    End Sub

    Private Sub gvQuotations_DoubleClick(sender As Object, e As EventArgs) Handles gvQuotations.DoubleClick
        ViewQuote()
    End Sub

    Private Sub bbiViewQuotation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiViewQuotation.ItemClick
        ViewQuote()
    End Sub

    Private Sub bbiPrintQuotation_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintQuotation.ItemClick
        PrintQuote()
    End Sub

    Private Sub bbiDeleteQuotations_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDeleteQuotations.ItemClick
        DeleteQuotes()
    End Sub

    ''' <summary>
    ''' Closing needs no save step, because deletions are applied as soon as they are confirmed.
    ''' </summary>
    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Close()
    End Sub

#End Region

End Class
