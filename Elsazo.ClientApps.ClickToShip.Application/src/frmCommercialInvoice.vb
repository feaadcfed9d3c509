' Edits the commercial invoice attached to one waybill. On load it asks CommercialInvoiceService
' for the invoice of the waybill's ID, or, when none comes back, builds a default invoice with one
' item taken from the waybill. Header values go into the edit controls, items are bound to the
' grid, and the total is recomputed after every add, edit or delete. Save, preview and print each
' copy the control values back into the invoice record and persist it with its item list; preview
' and print then build a report from those same records.
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports DevExpress.XtraReports.UI


Public Class frmCommercialInvoice

    ''' <summary>
    ''' Item rows shown in the grid and passed to the service on save; grid row handles are used as
    ''' indexes into this list.
    ''' </summary>
    Private _InvoiceItemRecords As List(Of CommInvoiceItemRecord)
    Private _InvoiceRecord As CommInvoiceRecord
    Private _Waybill As WaybillRecord

    ''' <summary>
    ''' Must be set before the form is shown, because Load reads _Waybill without a null check.
    ''' </summary>
    Public WriteOnly Property Waybill() As WaybillRecord
        Set(ByVal value As WaybillRecord)
            _Waybill = value
        End Set
    End Property

    Private Sub frmCommercialInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWaybillNo.Text = _Waybill.Waybill_No
        txtWaybillNo.Enabled = False
        FillCurrencies()
        ' When an invoice is found, _InvoiceItemRecords holds whatever the service left in it; a
        ' new list is created only on the default path below.
        _InvoiceRecord = CommercialInvoiceService.GetByWaybillIDCommInvoiceRecord(_Waybill.ID, _InvoiceItemRecords)

        If _InvoiceRecord Is Nothing Then
            _InvoiceRecord = New CommInvoiceRecord
            _InvoiceRecord.WaybillID = _Waybill.ID
            ' A new invoice starts in the waybill's COD currency, dated now, with the waybill
            ' comments as export reason.
            _InvoiceRecord.Currency = _Waybill.COD_Currency
            _InvoiceRecord.Date = Now
            _InvoiceRecord.Number = String.Empty
            _InvoiceRecord.ExportReason = _Waybill.Comments
            _InvoiceItemRecords = New List(Of CommInvoiceItemRecord)
            Dim invoiceItem As New CommInvoiceItemRecord

            invoiceItem.Description = _Waybill.Description_Of_Goods
            invoiceItem.ManufacturingCountry = _Waybill.Shpr_Country
            ' Pieces become quantity and customs value becomes unit price, so 3 pieces with a
            ' customs value of 50 give a starting total of 150.
            invoiceItem.Quantity = _Waybill.No_of_Pieces
            invoiceItem.UnitPrice = _Waybill.Customs_Value
            invoiceItem.UnitType = _Waybill.Description_Of_Goods
            invoiceItem.HsCode = String.Empty
            invoiceItem.Reference = String.Empty

            ' Payment method "3" and any unlisted value leave TaxID unset; "P" takes the shipper's
            ' tax ID and "C" the consignee's.
            Select Case _Waybill.Payment_method
                Case "3"
                Case "P"
                    _InvoiceRecord.TaxID = _Waybill.ShipperTaxID
                Case "C"
                    _InvoiceRecord.TaxID = _Waybill.ConsigneeTaxID
            End Select

            _InvoiceItemRecords.Add(invoiceItem)
        End If

        FillInvoiceInformation()
        FillInvoiceItems()
        CalculateTotal()
        ValidationProvider1.AddHandlers()
        txtInvoiceNo.Focus()
    End Sub

    Private Sub FillCurrencies()
        Helpers.FillCurrenciesCombobox(cmbCurrencies, Nothing)
    End Sub

    Private Sub FillInvoiceInformation()
        dtpInvoiceDate.Value = _InvoiceRecord.Date
        txtInvoiceNo.Text = _InvoiceRecord.Number
        txtExportReason.Text = _InvoiceRecord.ExportReason
        txtVAT_EIN_TAX_ID.Text = _InvoiceRecord.TaxID
        cmbCurrencies.SelectedValue = _InvoiceRecord.Currency
    End Sub

    Private Sub FillInvoiceItems()
        ' The same list instance is rebound each time, so RefreshDataSource is what makes in-place
        ' additions and removals appear in the grid.
        grdInvoiceItems.DataSource = _InvoiceItemRecords
        grdInvoiceItems.RefreshDataSource()
        ' Save, preview and print are enabled only while at least one item exists, so an invoice
        ' with no items cannot be stored or printed from here.
        If _InvoiceItemRecords.Count > 0 Then
            bbiPreview.Enabled = True
            bbiPrint.Enabled = True
            bbiSave.Enabled = True
        Else
            bbiPreview.Enabled = False
            bbiPrint.Enabled = False
            bbiSave.Enabled = False
        End If
    End Sub

    Private Sub CalculateTotal()
        ' Sums UnitPrice times Quantity over all items; an empty list yields 0, and items of 2 ×
        ' 10 and 1 × 5 yield 25.
        txtTotalAmount.Text = _InvoiceItemRecords.Sum(Function(o As CommInvoiceItemRecord) o.UnitPrice * o.Quantity).ToString
    End Sub

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiAddInvoiceItem.ItemClick
        AddInvoiceItem()
    End Sub

    Private Sub btnEditItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiEditInvoiceItem.ItemClick
        EditInvoiceItem()
    End Sub

    Private Sub btnDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiDeleteInvoiceItem.ItemClick
        DeleteInvoiceItem()
    End Sub

    Private Sub grdInvoiceItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdInvoiceItems.DoubleClick
        EditInvoiceItem()
    End Sub

    Private Sub AddInvoiceItem()
        Using CommercialInvoiceItemAddEdit As New frmCommercialInvoiceItemAddEdit
            If CommercialInvoiceItemAddEdit.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                _InvoiceItemRecords.Add(CommercialInvoiceItemAddEdit.InvoiceItemRecord)
                FillInvoiceItems()
                CalculateTotal()
            End If
        End Using
    End Sub

    Private Sub EditInvoiceItem()
        If grdvInvoiceItems.GetFocusedRow IsNot Nothing Then
            ' The focused row handle is used directly as the list index, which relies on grid row
            ' positions matching list positions.
            Dim ItemIndex = grdvInvoiceItems.FocusedRowHandle
            Dim InvoiceItemRecord = _InvoiceItemRecords(ItemIndex)
            Using CommercialInvoiceItemAddEdit As New frmCommercialInvoiceItemAddEdit
                ' The dialog receives the record that is already in the list.
                CommercialInvoiceItemAddEdit.InvoiceItemRecord = InvoiceItemRecord
                If CommercialInvoiceItemAddEdit.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    InvoiceItemRecord = CommercialInvoiceItemAddEdit.InvoiceItemRecord
                    FillInvoiceItems()
                    CalculateTotal()
                End If
            End Using
        End If
    End Sub

    Private Sub DeleteInvoiceItem()
        If grdvInvoiceItems.GetFocusedRow IsNot Nothing Then
            If MessageBox.Show(ResourcesHelper.DeletetionConfirmationMessage, System.Windows.Forms.Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim index = grdvInvoiceItems.FocusedRowHandle
                ' Removes by the focused row handle, under the same position rule as editing.
                _InvoiceItemRecords.RemoveAt(index)
                FillInvoiceItems()
                CalculateTotal()
            End If
        End If
    End Sub

    Private Sub SaveInvoice()
        _InvoiceRecord.Number = txtInvoiceNo.Text.Trim
        _InvoiceRecord.Date = dtpInvoiceDate.Value
        _InvoiceRecord.ExportReason = txtExportReason.Text.Trim
        _InvoiceRecord.TaxID = txtVAT_EIN_TAX_ID.Text.Trim
        ' Currency is read from the combo's selected value rather than its display text.
        _InvoiceRecord.Currency = cmbCurrencies.SelectedValue.ToString.Trim
        CommercialInvoiceService.SaveCommInvoiceRecord(_InvoiceRecord, _InvoiceItemRecords)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiSave.ItemClick
        ' Only a save that passes ValidateChildren closes the form.
        If ValidateChildren() Then
            SaveInvoice()
            Me.Close()
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiPreview.ItemClick
        ' The wait cursor covers both the save and the report build.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Saving first means the report and the stored invoice carry the same values.
        SaveInvoice()
        WaybillService.GetCommInvoiceReport(_InvoiceRecord, _InvoiceItemRecords).ShowPreviewDialog()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnPrintInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiPrint.ItemClick
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        SaveInvoice()
        WaybillService.GetCommInvoiceReport(_InvoiceRecord, _InvoiceItemRecords).PrintDialog()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bbiCancel.ItemClick
        ' Closes without saving; edits since the last save, preview or print are not persisted.
        Me.Close()
    End Sub
End Class
