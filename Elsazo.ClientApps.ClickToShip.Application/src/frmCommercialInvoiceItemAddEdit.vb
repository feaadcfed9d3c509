''' <summary>
''' A dialog for adding or editing one commercial invoice line item. The caller sets
''' InvoiceItemRecord before showing it to edit an item, or leaves it empty to add one. Save writes
''' the trimmed control values into that record, creating a new one if needed, and closes with OK.
''' Cancel closes without changing the record.
''' </summary>
Public Class frmCommercialInvoiceItemAddEdit
    Private _InvoiceItemRecord As [Lib].DataEntities.CommInvoiceItemRecord = Nothing

    Public Property InvoiceItemRecord As [Lib].DataEntities.CommInvoiceItemRecord
        Get
            Return _InvoiceItemRecord
        End Get
        Set(ByVal value As [Lib].DataEntities.CommInvoiceItemRecord)
            _InvoiceItemRecord = value
        End Set
    End Property

    Private Sub CommInvoicePcsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Helpers.FillCountriesCombobox(cmbCountries, Nothing)
        ValidationProvider1.AddHandlers()

        ' A missing record means add mode, so the controls keep their default values.
        If _InvoiceItemRecord IsNot Nothing Then
            txtDescription.Text = _InvoiceItemRecord.Description
            txtQuantity.Text = CStr(_InvoiceItemRecord.Quantity)
            txtUnitType.Text = _InvoiceItemRecord.UnitType
            nudUnitValue.Value = CDec(_InvoiceItemRecord.UnitPrice)
            txtHsCode.Text = _InvoiceItemRecord.HsCode
            txtReference.Text = _InvoiceItemRecord.Reference
            cmbCountries.SelectedValue = _InvoiceItemRecord.ManufacturingCountry
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles bbiCancel.ItemClick
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles bbiSave.ItemClick
        ' Saving happens only when every validating child control passes. Otherwise the dialog
        ' stays open and the record is left untouched.
        If ValidateChildren() Then
            ' In add mode the record is created only here, so after Cancel the property is still
            ' Nothing.
            If _InvoiceItemRecord Is Nothing Then _InvoiceItemRecord = New [Lib].DataEntities.CommInvoiceItemRecord

            _InvoiceItemRecord.Description = txtDescription.Text.Trim
            _InvoiceItemRecord.Quantity = Convert.ToSingle(txtQuantity.Text.Trim)
            _InvoiceItemRecord.UnitType = txtUnitType.Text.Trim
            ' The record stores the unit price as Single, so the control's Decimal value is
            ' narrowed.
            _InvoiceItemRecord.UnitPrice = Convert.ToSingle(nudUnitValue.Value)
            _InvoiceItemRecord.HsCode = txtHsCode.Text.Trim
            _InvoiceItemRecord.Reference = txtReference.Text.Trim
            _InvoiceItemRecord.ManufacturingCountry = cmbCountries.SelectedValue.ToString.Trim

            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub txtQuantity_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantity.KeyPress
        ' Keystrokes are filtered by the shared helper so that Save can convert the quantity text.
        Helpers.NumericTextBox(sender, e, False)
    End Sub
End Class
