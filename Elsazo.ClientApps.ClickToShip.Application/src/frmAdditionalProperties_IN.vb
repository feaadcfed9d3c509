' Edits a waybill's tax and invoice details in a dialog. Load copies non-empty Waybill values into
' the controls, then wires the tax-paid checkbox, which ties the amount box's editability and
' non-zero validation to its state. OK validates first and writes back to Waybill only if
' validation passes; Cancel leaves Waybill untouched.
Imports Z.ExtensionMethods

Public Class frmAdditionalProperties_IN

#Region " Form Load & Close"

  Private Sub frmShipmentAdditionalProperties_Load(sender As Object, e As EventArgs) Handles Me.Load

    'Set default conditions
    txtTaxAmount.Properties.NullValuePrompt = ResourcesHelper.TaxAmountHintMessage
    ' Tax starts unpaid with the amount locked, and the first exporter type is the default, unless
    ' stored Waybill values below override them.
    chkbTaxAmountPaid.Checked = False
    txtTaxAmount.Properties.ReadOnly = True
    cmbExporterTypes.SelectedIndex = 0

    'Set validation provider
    ValidationProvider1.AddHandlers()

    'Retrieve waybill properties
    If Waybill.ShipperTaxID.IsNotNullOrEmpty Then txtShipperTaxID.Text = Waybill.ShipperTaxID
    If Waybill.ConsigneeTaxID.IsNotNullOrEmpty Then txtConsigneeTaxID.Text = Waybill.ConsigneeTaxID
    If Waybill.InvoiceNumber.IsNotNullOrEmpty Then txtInvoiceNumber.Text = Waybill.InvoiceNumber
    If Waybill.InvoiceDate.IsNotNullOrEmpty Then dtpInvoiceData.Value = Waybill.InvoiceDate.ToDateTime
    ' The CheckedChanged handler is attached only after this block, so checking the box here skips
    ' its bold font; the non-zero check is attached here directly.
    If Waybill.TaxPaid Then
      chkbTaxAmountPaid.Checked = True
      ' This matches the checked branch of the handler, so unticking later removes this same
      ' validator.
      AddHandler txtTaxAmount.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
      txtTaxAmount.Properties.ReadOnly = False
      txtTaxAmount.Text = Waybill.TaxAmount
    End If
    If Waybill.ExporterType.IsNotNullOrEmpty Then cmbExporterTypes.Text = Waybill.ExporterType

    'add checked event
    AddHandler chkbTaxAmountPaid.CheckedChanged, AddressOf chkbTaxAmountPaid_CheckedChanged

  End Sub
#End Region

#Region "TaxAmountPaid"

  Private Sub chkbTaxAmountPaid_CheckedChanged(sender As Object, e As EventArgs)

    If chkbTaxAmountPaid.Checked Then
      chkbTaxAmountPaid.Font = New Drawing.Font(chkbTaxAmountPaid.Font, Drawing.FontStyle.Bold)
      ' The box alternates between checked and unchecked, so adding here and removing below keeps
      ' at most one non-zero validator attached.
      AddHandler txtTaxAmount.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
    Else
      chkbTaxAmountPaid.Font = New Drawing.Font(chkbTaxAmountPaid.Font, Drawing.FontStyle.Regular)
      RemoveHandler txtTaxAmount.Validating, AddressOf ValidationProvider1.RequireNonZeroValue
      ' This clears any stale error and amount once tax is marked unpaid.
      ValidationProvider1.SetError(txtTaxAmount, String.Empty)
      txtTaxAmount.Text = String.Empty
    End If
    txtTaxAmount.Properties.ReadOnly = (Not chkbTaxAmountPaid.Checked)

  End Sub

#End Region

#Region "Entity : Waybill"

  Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

    ' ValidateChildren runs each child's Validating handlers, including the non-zero tax check. On
    ' failure nothing is saved and the dialog stays open.
    If Me.ValidateChildren() Then

      'Get values from controls
      'Set the values to business entity object
      Waybill.ShipperTaxID = txtShipperTaxID.Text.Trim()
      Waybill.ConsigneeTaxID = txtConsigneeTaxID.Text.Trim()
      Waybill.InvoiceNumber = txtInvoiceNumber.Text.Trim()
      ' The date is saved as a short date string, which Load parses back with ToDateTime.
      Waybill.InvoiceDate = dtpInvoiceData.Value.ToShortDateString()
      If chkbTaxAmountPaid.Checked Then
        Waybill.TaxPaid = True
        ' An empty amount box is saved as Nothing instead of being parsed.
        Waybill.TaxAmount = If(txtTaxAmount.Text.IsNotNullOrEmpty(), txtTaxAmount.Text.ToSingle, Nothing)
      Else
        Waybill.TaxPaid = False
        Waybill.TaxAmount = Nothing
      End If
      Waybill.ExporterType = cmbExporterTypes.Text

      'Set the result
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End If

  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

#End Region

End Class
