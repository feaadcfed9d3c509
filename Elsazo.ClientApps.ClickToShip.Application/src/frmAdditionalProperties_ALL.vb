' Lets the user edit the consignee tax ID held on Waybill. Loading copies any stored value into
' the text box. OK writes the trimmed text back and resets the other tax, invoice and exporter
' fields.
Imports Elsazo.ClientApps.ClickToShip.Core

Public Class frmAdditionalProperties_ALL

    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Waybill.ConsigneeTaxID.IsNotNullOrEmpty Then
            txtConsigneeTaxID.Text = Waybill.ConsigneeTaxID
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Waybill.ConsigneeTaxID = txtConsigneeTaxID.Text.Trim
        ' OK always resets these fields, so any earlier values are discarded even if the user
        ' changed nothing.
        Waybill.TaxPaid = False
        Waybill.ShipperTaxID = String.Empty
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
