<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdditionalProperties_IN
    Inherits Application.frmAdditionalPropertiesBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdditionalProperties_IN))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblExporterType = New System.Windows.Forms.Label()
        Me.txtInvoiceNumber = New System.Windows.Forms.TextBox()
        Me.txtConsigneeTaxID = New System.Windows.Forms.TextBox()
        Me.txtShipperTaxID = New System.Windows.Forms.TextBox()
        Me.lblInvoiceDate = New System.Windows.Forms.Label()
        Me.lblInvoiceNumber = New System.Windows.Forms.Label()
        Me.lblReceiverTaxID = New System.Windows.Forms.Label()
        Me.lblShipperTaxID = New System.Windows.Forms.Label()
        Me.chkbTaxAmountPaid = New System.Windows.Forms.CheckBox()
        Me.dtpInvoiceData = New System.Windows.Forms.DateTimePicker()
        Me.txtTaxAmount = New DevExpress.XtraEditors.TextEdit()
        Me.cmbExporterTypes = New System.Windows.Forms.ComboBox()
        Me.ValidationProvider1 = New ValidationProvider()
        Me.tlpMain.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.txtTaxAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpMain.Controls.Add(Me.tlpFields, 0, 0)
        Me.tlpMain.Name = "tlpMain"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnOK, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnCancel, 1, 0)
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.lblExporterType, 0, 5)
        Me.tlpFields.Controls.Add(Me.txtInvoiceNumber, 1, 2)
        Me.tlpFields.Controls.Add(Me.txtConsigneeTaxID, 1, 1)
        Me.tlpFields.Controls.Add(Me.txtShipperTaxID, 1, 0)
        Me.tlpFields.Controls.Add(Me.lblInvoiceDate, 0, 3)
        Me.tlpFields.Controls.Add(Me.lblInvoiceNumber, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblReceiverTaxID, 0, 1)
        Me.tlpFields.Controls.Add(Me.lblShipperTaxID, 0, 0)
        Me.tlpFields.Controls.Add(Me.chkbTaxAmountPaid, 0, 4)
        Me.tlpFields.Controls.Add(Me.dtpInvoiceData, 1, 3)
        Me.tlpFields.Controls.Add(Me.txtTaxAmount, 1, 4)
        Me.tlpFields.Controls.Add(Me.cmbExporterTypes, 1, 5)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblExporterType
        '
        resources.ApplyResources(Me.lblExporterType, "lblExporterType")
        Me.lblExporterType.Name = "lblExporterType"
        '
        'txtInvoiceNumber
        '
        resources.ApplyResources(Me.txtInvoiceNumber, "txtInvoiceNumber")
        Me.txtInvoiceNumber.Name = "txtInvoiceNumber"
        Me.txtInvoiceNumber.Tag = "1"
        '
        'txtConsigneeTaxID
        '
        resources.ApplyResources(Me.txtConsigneeTaxID, "txtConsigneeTaxID")
        Me.txtConsigneeTaxID.Name = "txtConsigneeTaxID"
        Me.txtConsigneeTaxID.Tag = ""
        '
        'txtShipperTaxID
        '
        resources.ApplyResources(Me.txtShipperTaxID, "txtShipperTaxID")
        Me.txtShipperTaxID.Name = "txtShipperTaxID"
        Me.txtShipperTaxID.Tag = "1"
        '
        'lblInvoiceDate
        '
        resources.ApplyResources(Me.lblInvoiceDate, "lblInvoiceDate")
        Me.lblInvoiceDate.Name = "lblInvoiceDate"
        '
        'lblInvoiceNumber
        '
        resources.ApplyResources(Me.lblInvoiceNumber, "lblInvoiceNumber")
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        '
        'lblReceiverTaxID
        '
        resources.ApplyResources(Me.lblReceiverTaxID, "lblReceiverTaxID")
        Me.lblReceiverTaxID.Name = "lblReceiverTaxID"
        '
        'lblShipperTaxID
        '
        resources.ApplyResources(Me.lblShipperTaxID, "lblShipperTaxID")
        Me.lblShipperTaxID.Name = "lblShipperTaxID"
        '
        'chkbTaxAmountPaid
        '
        resources.ApplyResources(Me.chkbTaxAmountPaid, "chkbTaxAmountPaid")
        Me.chkbTaxAmountPaid.Name = "chkbTaxAmountPaid"
        Me.chkbTaxAmountPaid.UseVisualStyleBackColor = True
        '
        'dtpInvoiceData
        '
        Me.dtpInvoiceData.Checked = False
        resources.ApplyResources(Me.dtpInvoiceData, "dtpInvoiceData")
        Me.dtpInvoiceData.Name = "dtpInvoiceData"
        '
        'txtTaxAmount
        '
        resources.ApplyResources(Me.txtTaxAmount, "txtTaxAmount")
        Me.txtTaxAmount.Name = "txtTaxAmount"
        Me.txtTaxAmount.Properties.DisplayFormat.FormatString = "f2"
        Me.txtTaxAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTaxAmount.Properties.EditFormat.FormatString = "f2"
        Me.txtTaxAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTaxAmount.Properties.Mask.EditMask = resources.GetString("txtTaxAmount.Properties.Mask.EditMask")
        Me.txtTaxAmount.Properties.Mask.MaskType = CType(resources.GetObject("txtTaxAmount.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtTaxAmount.Properties.NullValuePromptShowForEmptyValue = CType(resources.GetObject("txtTaxAmount.Properties.NullValuePromptShowForEmptyValue"), Boolean)
        Me.txtTaxAmount.Tag = ""
        '
        'cmbExporterTypes
        '
        resources.ApplyResources(Me.cmbExporterTypes, "cmbExporterTypes")
        Me.cmbExporterTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExporterTypes.FormattingEnabled = True
        Me.cmbExporterTypes.Items.AddRange(New Object() {resources.GetString("cmbExporterTypes.Items"), resources.GetString("cmbExporterTypes.Items1"), resources.GetString("cmbExporterTypes.Items2")})
        Me.cmbExporterTypes.Name = "cmbExporterTypes"
        Me.cmbExporterTypes.Tag = "1"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmAdditionalProperties_IN
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpMain)
        Me.Name = "frmAdditionalProperties_IN"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.txtTaxAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpFields As TableLayoutPanel
    Friend WithEvents txtInvoiceNumber As TextBox
    Friend WithEvents txtConsigneeTaxID As TextBox
    Friend WithEvents txtShipperTaxID As TextBox
    Friend WithEvents lblInvoiceDate As Label
    Friend WithEvents lblInvoiceNumber As Label
    Friend WithEvents lblReceiverTaxID As Label
    Friend WithEvents lblShipperTaxID As Label
    Friend WithEvents chkbTaxAmountPaid As CheckBox
    Friend WithEvents dtpInvoiceData As DateTimePicker
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents txtTaxAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblExporterType As Label
    Friend WithEvents cmbExporterTypes As ComboBox
End Class
