' Dialog that collects only the consignee tax ID for Waybill. Load fills it in, and OK stores the
' trimmed text and clears every other tax field, including TaxPaid and ShipperTaxID. Cancel
' changes nothing on Waybill.
Imports Elsazo.ClientApps.ClickToShip.Lib

Public Class frmAdditionalProperties_JO
    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Waybill.ConsigneeTaxID.IsNotNullOrEmpty Then
            txtConsigneeTaxID.Text = Waybill.ConsigneeTaxID
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Waybill.ConsigneeTaxID = txtConsigneeTaxID.Text.Trim

        ' We are not collecting this value, just initialize all the tax-related variables here.
        Waybill.TaxPaid = False
        Waybill.ShipperTaxID = String.Empty
        Waybill.TaxAmount = 0
        Waybill.InvoiceDate = String.Empty
        Waybill.InvoiceNumber = String.Empty
        Waybill.ExporterType = String.Empty

        ' Setting DialogResult closes a modal dialog and returns OK to the code that called
        ' ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
