''' <summary>
''' Edits the consignee tax ID on Waybill: Load shows any stored ID, OK writes back the trimmed text
''' and clears the other tax and invoice fields, and either button sets DialogResult to close the
''' dialog.
''' </summary>
Public Class frmAdditionalProperties_SA

    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Waybill.ConsigneeTaxID.IsNotNullOrEmpty Then
            Me.txtConsigneeTaxID.Text = Waybill.ConsigneeTaxID
        End If

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        'Consignee Tax ID
        Waybill.ConsigneeTaxID = Me.txtConsigneeTaxID.Text.Trim
        ' Confirming always resets these fields, even if the consignee ID is unchanged.
        Waybill.TaxPaid = False
        Waybill.ShipperTaxID = String.Empty
        Waybill.TaxAmount = 0

        Waybill.InvoiceDate = String.Empty
        Waybill.InvoiceNumber = String.Empty
        Waybill.ExporterType = String.Empty

        'Set Dialog Result
        MyBase.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Cancel leaves Waybill untouched.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        'Set Dialog Result 
        MyBase.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

End Class
