''' <summary>
''' Edits only the consignee tax ID on Waybill. Load shows the stored ID, and OK saves the trimmed
''' text and resets the other tax and invoice fields before returning OK. Cancel leaves Waybill
''' unchanged.
''' </summary>
Public Class frmAdditionalProperties_TR

#Region "Fields"

#End Region 'Fields

#Region "Methods"

    Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) _
        Handles Me.Load

        ' initialize the text-boxes
        If Waybill.ConsigneeTaxID.IsNotNullOrEmpty Then
            txtConsigneeTaxID.Text = Waybill.ConsigneeTaxID
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) _
        Handles btnOK.Click

        'save parameters
        Waybill.ConsigneeTaxID = txtConsigneeTaxID.Text.Trim()
        ' These resets leave the consignee tax ID as the only tax value this form sets. Blank text
        ' stores an empty ID.
        Waybill.TaxPaid = False
        Waybill.ShipperTaxID = String.Empty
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
