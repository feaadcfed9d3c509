<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommercialInvoiceItemAddEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommercialInvoiceItemAddEdit))
        Me.rcCommercialInvoiceItems = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgCommercialInvoiceItem = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.gcDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.cmbCountries = New System.Windows.Forms.ComboBox()
        Me.txtHsCode = New System.Windows.Forms.TextBox()
        Me.nudUnitValue = New System.Windows.Forms.NumericUpDown()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.lblHsCode = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtUnitType = New System.Windows.Forms.TextBox()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.lblUnitType = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.lblUnitValue = New System.Windows.Forms.Label()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcCommercialInvoiceItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.gcDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDetails.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.nudUnitValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcCommercialInvoiceItems
        '
        resources.ApplyResources(Me.rcCommercialInvoiceItems, "rcCommercialInvoiceItems")
        Me.rcCommercialInvoiceItems.ApplicationIcon = My.Resources.Resources.commercial_invoice_32
        Me.rcCommercialInvoiceItems.ExpandCollapseItem.Id = 0
        Me.rcCommercialInvoiceItems.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcCommercialInvoiceItems.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcCommercialInvoiceItems.MaxItemId = 2
        Me.rcCommercialInvoiceItems.Name = "rcCommercialInvoiceItems"
        Me.rcCommercialInvoiceItems.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcCommercialInvoiceItems.ShowToolbarCustomizeItem = False
        Me.rcCommercialInvoiceItems.StatusBar = Me.RibbonStatusBar
        Me.rcCommercialInvoiceItems.Toolbar.ShowCustomizeItem = False
        '
        'bbiSave
        '
        resources.ApplyResources(Me.bbiSave, "bbiSave")
        Me.bbiSave.Id = 0
        Me.bbiSave.LargeGlyph = My.Resources.Resources.save_32
        Me.bbiSave.Name = "bbiSave"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgCommercialInvoiceItem})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgCommercialInvoiceItem
        '
        Me.rpgCommercialInvoiceItem.ItemLinks.Add(Me.bbiSave)
        Me.rpgCommercialInvoiceItem.ItemLinks.Add(Me.bbiCancel)
        Me.rpgCommercialInvoiceItem.Name = "rpgCommercialInvoiceItem"
        Me.rpgCommercialInvoiceItem.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgCommercialInvoiceItem, "rpgCommercialInvoiceItem")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcCommercialInvoiceItems
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.gcDetails)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'gcDetails
        '
        Me.gcDetails.Controls.Add(Me.tlpFields)
        resources.ApplyResources(Me.gcDetails, "gcDetails")
        Me.gcDetails.Name = "gcDetails"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.txtReference, 1, 5)
        Me.tlpFields.Controls.Add(Me.lblReference, 0, 5)
        Me.tlpFields.Controls.Add(Me.lblDescription, 0, 0)
        Me.tlpFields.Controls.Add(Me.cmbCountries, 1, 6)
        Me.tlpFields.Controls.Add(Me.txtHsCode, 1, 4)
        Me.tlpFields.Controls.Add(Me.nudUnitValue, 1, 3)
        Me.tlpFields.Controls.Add(Me.lblQuantity, 0, 1)
        Me.tlpFields.Controls.Add(Me.lblHsCode, 0, 4)
        Me.tlpFields.Controls.Add(Me.txtDescription, 1, 0)
        Me.tlpFields.Controls.Add(Me.txtUnitType, 1, 2)
        Me.tlpFields.Controls.Add(Me.txtQuantity, 1, 1)
        Me.tlpFields.Controls.Add(Me.lblUnitType, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblCountry, 0, 6)
        Me.tlpFields.Controls.Add(Me.lblUnitValue, 0, 3)
        Me.tlpFields.Name = "tlpFields"
        '
        'txtReference
        '
        Me.txtReference.AcceptsReturn = True
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtReference, "txtReference")
        Me.txtReference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReference.Name = "txtReference"
        Me.txtReference.Tag = ""
        '
        'lblReference
        '
        resources.ApplyResources(Me.lblReference, "lblReference")
        Me.lblReference.BackColor = System.Drawing.Color.Transparent
        Me.lblReference.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReference.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReference.Name = "lblReference"
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescription.Name = "lblDescription"
        '
        'cmbCountries
        '
        Me.cmbCountries.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbCountries.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountries.DisplayMember = "Id"
        resources.ApplyResources(Me.cmbCountries, "cmbCountries")
        Me.cmbCountries.FormattingEnabled = True
        Me.cmbCountries.Name = "cmbCountries"
        Me.cmbCountries.Tag = "1"
        Me.cmbCountries.ValueMember = "Id"
        '
        'txtHsCode
        '
        Me.txtHsCode.AcceptsReturn = True
        Me.txtHsCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtHsCode.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtHsCode, "txtHsCode")
        Me.txtHsCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHsCode.Name = "txtHsCode"
        Me.txtHsCode.Tag = ""
        '
        'nudUnitValue
        '
        Me.nudUnitValue.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUnitValue, "nudUnitValue")
        Me.nudUnitValue.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudUnitValue.Name = "nudUnitValue"
        '
        'lblQuantity
        '
        resources.ApplyResources(Me.lblQuantity, "lblQuantity")
        Me.lblQuantity.BackColor = System.Drawing.Color.Transparent
        Me.lblQuantity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQuantity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQuantity.Name = "lblQuantity"
        '
        'lblHsCode
        '
        resources.ApplyResources(Me.lblHsCode, "lblHsCode")
        Me.lblHsCode.BackColor = System.Drawing.Color.Transparent
        Me.lblHsCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHsCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHsCode.Name = "lblHsCode"
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtDescription, "txtDescription")
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Name = "txtDescription"
        '
        'txtUnitType
        '
        Me.txtUnitType.AcceptsReturn = True
        Me.txtUnitType.BackColor = System.Drawing.SystemColors.Window
        Me.txtUnitType.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtUnitType, "txtUnitType")
        Me.txtUnitType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUnitType.Name = "txtUnitType"
        Me.txtUnitType.Tag = "1"
        '
        'txtQuantity
        '
        Me.txtQuantity.AcceptsReturn = True
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        Me.txtQuantity.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtQuantity, "txtQuantity")
        Me.txtQuantity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Tag = "1"
        '
        'lblUnitType
        '
        resources.ApplyResources(Me.lblUnitType, "lblUnitType")
        Me.lblUnitType.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnitType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnitType.Name = "lblUnitType"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCountry.Name = "lblCountry"
        '
        'lblUnitValue
        '
        resources.ApplyResources(Me.lblUnitValue, "lblUnitValue")
        Me.lblUnitValue.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnitValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnitValue.Name = "lblUnitValue"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmCommercialInvoiceItemAddEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcCommercialInvoiceItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommercialInvoiceItemAddEdit"
        Me.Ribbon = Me.rcCommercialInvoiceItems
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcCommercialInvoiceItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.gcDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDetails.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.nudUnitValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcCommercialInvoiceItems As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgCommercialInvoiceItem As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Friend WithEvents gcDetails As DevExpress.XtraEditors.GroupControl
    Public WithEvents lblHsCode As System.Windows.Forms.Label
    Public WithEvents txtHsCode As System.Windows.Forms.TextBox
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Public WithEvents lblCountry As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblUnitValue As System.Windows.Forms.Label
    Friend WithEvents cmbCountries As System.Windows.Forms.ComboBox
    Public WithEvents txtQuantity As System.Windows.Forms.TextBox
    Public WithEvents txtUnitType As System.Windows.Forms.TextBox
    Public WithEvents lblUnitType As System.Windows.Forms.Label
    Public WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents nudUnitValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
    Public WithEvents txtReference As System.Windows.Forms.TextBox
    Public WithEvents lblReference As System.Windows.Forms.Label
End Class
