' Dialog for editing the shipper and consignee tax IDs and the tax-paid flag on Waybill. Load
' fills the controls from Waybill, and OK writes the trimmed values back and resets the other tax
' fields. Either button closes the dialog through DialogResult.
Imports Elsazo.ClientApps.ClickToShip.Lib

Public Class frmAdditionalProperties_AU
    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only a non-empty ID replaces the textbox text, so an empty ID leaves the designer
        ' default showing.
        If Waybill.ShipperTaxID.IsNotNullOrEmpty Then
            txtShipperTaxID.Text = Waybill.ShipperTaxID
        End If
        If Waybill.ConsigneeTaxID.IsNotNullOrEmpty Then
            txtConsigneeTaxID.Text = Waybill.ConsigneeTaxID
        End If
        chkbTaxAmountPaid.Checked = Waybill.TaxPaid
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Waybill.ShipperTaxID = txtShipperTaxID.Text.Trim
        Waybill.ConsigneeTaxID = txtConsigneeTaxID.Text.Trim
        Waybill.TaxPaid = chkbTaxAmountPaid.Checked

        ' Initialize the remaining tax-related variables, which are not collected here.
        Waybill.TaxAmount = 0
        Waybill.InvoiceDate = String.Empty
        Waybill.InvoiceNumber = String.Empty
        Waybill.ExporterType = String.Empty

        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
