Public Class frmAdditionalProperties_TN

    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' An empty stored ID leaves the box with its designer text rather than clearing it.
        If Waybill.ShipperTaxID.IsNotNullOrEmpty Then
            Me.txtShipperTaxID.Text = Waybill.ShipperTaxID
        End If

    End Sub

    ''' <summary>
    ''' Confirming always clears the tax-paid flag, zeroes the tax amount and blanks the invoice
    ''' fields, even if the ID is unchanged. Setting DialogResult ends ShowDialog.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        'Shipper Tax ID
        Waybill.ShipperTaxID = Me.txtShipperTaxID.Text.Trim

        'Tax Amount
        Waybill.TaxPaid = False
        Waybill.TaxAmount = 0

        Waybill.InvoiceDate = String.Empty
        Waybill.InvoiceNumber = String.Empty
        Waybill.ExporterType = String.Empty

        'Set Dialog Result
        MyBase.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        'Set Dialog Result
        MyBase.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

End Class
