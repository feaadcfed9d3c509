''' <summary>
''' Edits the shipper tax details on Waybill. Load fills the tax-ID box and ticks chkAnswer only
''' when Waybill.ShipperTaxID is non-empty, and the tax-ID box and tax-paid box are usable only
''' while chkAnswer is ticked. OK writes the values back, clears the invoice, exporter and
''' tax-amount fields, and returns OK. Cancel returns Cancel without touching Waybill.
''' </summary>
Public Class frmAdditionalProperties_NZ

#Region "Fields"

#End Region 'Fields

#Region "Methods"

    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) _
        Handles Me.Load

        ' initialize the text-boxes and check-boxes
        If Waybill.ShipperTaxID.IsNotNullOrEmpty Then
            chkAnswer.Checked = True
            txtShipperTaxID.Text = Waybill.ShipperTaxID
        End If
        ' TaxPaid is loaded even without a tax ID, but the box is then disabled, and OK stores
        ' False in that case.
        chkbTaxAmountPaid.Checked = Waybill.TaxPaid
        txtShipperTaxID.Enabled = chkAnswer.Checked
        chkbTaxAmountPaid.Enabled = chkAnswer.Checked
    End Sub

    Private Sub chkAnswer_CheckedChanged(sender As Object, e As EventArgs) _
        Handles chkAnswer.CheckedChanged

        txtShipperTaxID.Enabled = chkAnswer.Checked
        chkbTaxAmountPaid.Enabled = chkAnswer.Checked
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) _
        Handles btnOK.Click

        'save parameters
        Waybill.ShipperTaxID = If(chkAnswer.Checked, txtShipperTaxID.Text.Trim(), String.Empty)
        Waybill.TaxPaid = chkAnswer.Checked AndAlso chkbTaxAmountPaid.Checked
        Waybill.TaxAmount = 0
        Waybill.InvoiceDate = String.Empty
        Waybill.InvoiceNumber = String.Empty
        Waybill.ExporterType = String.Empty
        MyBase.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) _
        Handles btnCancel.Click

        MyBase.DialogResult = DialogResult.Cancel
    End Sub

#End Region 'Methods

End Class
