''' <summary>
''' Edits both the shipper and consignee tax IDs on Waybill. Loading fills each text box only when
''' Waybill already holds a value, then calls ValidationProvider1.AddHandlers. OK returns early if
''' ValidateChildren fails. Otherwise it stores both trimmed IDs and clears the tax-paid flag, tax
''' amount, invoice and exporter fields, then closes the dialog with OK.
''' </summary>
Public Class frmAdditionalProperties_Istanbul

    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Waybill.ShipperTaxID.IsNotNullOrEmpty Then
            txtShipperTaxID.Text = Waybill.ShipperTaxID
        End If

        If Waybill.ConsigneeTaxID.IsNotNullOrEmpty Then
            txtConsigneeTaxID.Text = Waybill.ConsigneeTaxID
        End If

        ValidationProvider1.AddHandlers()

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' A failed validation keeps the dialog open and leaves every Waybill field unchanged.
        If Not ValidateChildren() Then Return

        Waybill.ShipperTaxID = txtShipperTaxID.Text.Trim
        Waybill.ConsigneeTaxID = txtConsigneeTaxID.Text.Trim
        ' TaxPaid is cleared together with the tax amount, as in the receiver-only dialog.
        Waybill.TaxPaid = False
        Waybill.TaxAmount = 0
        Waybill.InvoiceDate = String.Empty
        Waybill.InvoiceNumber = String.Empty
        Waybill.ExporterType = String.Empty

        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
