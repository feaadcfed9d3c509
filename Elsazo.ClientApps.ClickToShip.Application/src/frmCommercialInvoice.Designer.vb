<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommercialInvoice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommercialInvoice))
        Me.rcCommercialInvoice = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddInvoiceItem = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditInvoiceItem = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteInvoiceItem = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgCommercialInvoice = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgInvoiceItems = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgPrinting = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpInvoice = New System.Windows.Forms.TableLayoutPanel()
        Me.gcInvoiceItems = New DevExpress.XtraEditors.GroupControl()
        Me.tlpDetails = New System.Windows.Forms.TableLayoutPanel()
        Me.grdInvoiceItems = New DevExpress.XtraGrid.GridControl()
        Me.grdvInvoiceItems = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colUnit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colQuantity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPrice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colManufacturingCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHsCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tlpTotals = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbCurrencies = New System.Windows.Forms.ComboBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtTotalAmount = New System.Windows.Forms.TextBox()
        Me.gcInvoiceDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.lblInvoiceNumber = New System.Windows.Forms.Label()
        Me.txtExportReason = New System.Windows.Forms.TextBox()
        Me.txtVAT_EIN_TAX_ID = New System.Windows.Forms.TextBox()
        Me.lblVAT_EIN_TAX_ID = New System.Windows.Forms.Label()
        Me.dtpInvoiceDate = New System.Windows.Forms.DateTimePicker()
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.lblWaybillNumber = New System.Windows.Forms.Label()
        Me.lblInvoiceDate = New System.Windows.Forms.Label()
        Me.lblReason = New System.Windows.Forms.Label()
        Me.txtWaybillNo = New System.Windows.Forms.TextBox()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        Me.colReference = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.rcCommercialInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpInvoice.SuspendLayout()
        CType(Me.gcInvoiceItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcInvoiceItems.SuspendLayout()
        Me.tlpDetails.SuspendLayout()
        CType(Me.grdInvoiceItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvInvoiceItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpTotals.SuspendLayout()
        CType(Me.gcInvoiceDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcInvoiceDetails.SuspendLayout()
        Me.tlpHeader.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcCommercialInvoice
        '
        resources.ApplyResources(Me.rcCommercialInvoice, "rcCommercialInvoice")
        Me.rcCommercialInvoice.ApplicationIcon = My.Resources.Resources.commercial_invoice_32
        '
        '
        '
        Me.rcCommercialInvoice.ExpandCollapseItem.Id = 0
        Me.rcCommercialInvoice.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcCommercialInvoice.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel, Me.bbiAddInvoiceItem, Me.bbiEditInvoiceItem, Me.bbiDeleteInvoiceItem, Me.bbiPrint, Me.bbiPreview})
        Me.rcCommercialInvoice.MaxItemId = 7
        Me.rcCommercialInvoice.Name = "rcCommercialInvoice"
        Me.rcCommercialInvoice.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcCommercialInvoice.ShowToolbarCustomizeItem = False
        Me.rcCommercialInvoice.StatusBar = Me.RibbonStatusBar
        Me.rcCommercialInvoice.Toolbar.ShowCustomizeItem = False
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
        'bbiAddInvoiceItem
        '
        resources.ApplyResources(Me.bbiAddInvoiceItem, "bbiAddInvoiceItem")
        Me.bbiAddInvoiceItem.Id = 2
        Me.bbiAddInvoiceItem.LargeGlyph = My.Resources.Resources.Add_invoice
        Me.bbiAddInvoiceItem.Name = "bbiAddInvoiceItem"
        '
        'bbiEditInvoiceItem
        '
        resources.ApplyResources(Me.bbiEditInvoiceItem, "bbiEditInvoiceItem")
        Me.bbiEditInvoiceItem.Id = 3
        Me.bbiEditInvoiceItem.LargeGlyph = My.Resources.Resources.Edit_invoice
        Me.bbiEditInvoiceItem.Name = "bbiEditInvoiceItem"
        '
        'bbiDeleteInvoiceItem
        '
        resources.ApplyResources(Me.bbiDeleteInvoiceItem, "bbiDeleteInvoiceItem")
        Me.bbiDeleteInvoiceItem.Id = 4
        Me.bbiDeleteInvoiceItem.LargeGlyph = My.Resources.Resources.Delete_invoice
        Me.bbiDeleteInvoiceItem.Name = "bbiDeleteInvoiceItem"
        '
        'bbiPrint
        '
        resources.ApplyResources(Me.bbiPrint, "bbiPrint")
        Me.bbiPrint.Id = 5
        Me.bbiPrint.LargeGlyph = My.Resources.Resources.print_and_preview_label_32
        Me.bbiPrint.Name = "bbiPrint"
        '
        'bbiPreview
        '
        resources.ApplyResources(Me.bbiPreview, "bbiPreview")
        Me.bbiPreview.Id = 6
        Me.bbiPreview.LargeGlyph = My.Resources.Resources.Preview_32
        Me.bbiPreview.Name = "bbiPreview"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgCommercialInvoice, Me.rpgInvoiceItems, Me.rpgPrinting})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgCommercialInvoice
        '
        Me.rpgCommercialInvoice.ItemLinks.Add(Me.bbiSave)
        Me.rpgCommercialInvoice.ItemLinks.Add(Me.bbiCancel)
        Me.rpgCommercialInvoice.Name = "rpgCommercialInvoice"
        Me.rpgCommercialInvoice.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgCommercialInvoice, "rpgCommercialInvoice")
        '
        'rpgInvoiceItems
        '
        Me.rpgInvoiceItems.ItemLinks.Add(Me.bbiAddInvoiceItem)
        Me.rpgInvoiceItems.ItemLinks.Add(Me.bbiEditInvoiceItem)
        Me.rpgInvoiceItems.ItemLinks.Add(Me.bbiDeleteInvoiceItem)
        Me.rpgInvoiceItems.Name = "rpgInvoiceItems"
        Me.rpgInvoiceItems.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgInvoiceItems, "rpgInvoiceItems")
        '
        'rpgPrinting
        '
        Me.rpgPrinting.ItemLinks.Add(Me.bbiPreview)
        Me.rpgPrinting.ItemLinks.Add(Me.bbiPrint)
        Me.rpgPrinting.Name = "rpgPrinting"
        Me.rpgPrinting.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgPrinting, "rpgPrinting")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcCommercialInvoice
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpInvoice)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpInvoice
        '
        resources.ApplyResources(Me.tlpInvoice, "tlpInvoice")
        Me.tlpInvoice.Controls.Add(Me.gcInvoiceItems, 0, 1)
        Me.tlpInvoice.Controls.Add(Me.gcInvoiceDetails, 0, 0)
        Me.tlpInvoice.Name = "tlpInvoice"
        '
        'gcInvoiceItems
        '
        Me.gcInvoiceItems.Controls.Add(Me.tlpDetails)
        resources.ApplyResources(Me.gcInvoiceItems, "gcInvoiceItems")
        Me.gcInvoiceItems.Name = "gcInvoiceItems"
        '
        'tlpDetails
        '
        resources.ApplyResources(Me.tlpDetails, "tlpDetails")
        Me.tlpDetails.Controls.Add(Me.grdInvoiceItems, 0, 0)
        Me.tlpDetails.Controls.Add(Me.tlpTotals, 0, 1)
        Me.tlpDetails.Name = "tlpDetails"
        '
        'grdInvoiceItems
        '
        resources.ApplyResources(Me.grdInvoiceItems, "grdInvoiceItems")
        Me.grdInvoiceItems.MainView = Me.grdvInvoiceItems
        Me.grdInvoiceItems.Name = "grdInvoiceItems"
        Me.grdInvoiceItems.Tag = "1"
        Me.grdInvoiceItems.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvInvoiceItems})
        '
        'grdvInvoiceItems
        '
        Me.grdvInvoiceItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUnit, Me.colDescription, Me.colQuantity, Me.colPrice, Me.colManufacturingCountry, Me.colHsCode, Me.colReference})
        Me.grdvInvoiceItems.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grdvInvoiceItems.GridControl = Me.grdInvoiceItems
        Me.grdvInvoiceItems.Name = "grdvInvoiceItems"
        Me.grdvInvoiceItems.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvInvoiceItems.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvInvoiceItems.OptionsBehavior.Editable = False
        Me.grdvInvoiceItems.OptionsCustomization.AllowColumnMoving = False
        Me.grdvInvoiceItems.OptionsCustomization.AllowFilter = False
        Me.grdvInvoiceItems.OptionsCustomization.AllowGroup = False
        Me.grdvInvoiceItems.OptionsCustomization.AllowSort = False
        Me.grdvInvoiceItems.OptionsMenu.EnableColumnMenu = False
        Me.grdvInvoiceItems.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdvInvoiceItems.OptionsView.ShowGroupPanel = False
        '
        'colUnit
        '
        resources.ApplyResources(Me.colUnit, "colUnit")
        Me.colUnit.FieldName = "UnitType"
        Me.colUnit.Name = "colUnit"
        '
        'colDescription
        '
        resources.ApplyResources(Me.colDescription, "colDescription")
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        '
        'colQuantity
        '
        resources.ApplyResources(Me.colQuantity, "colQuantity")
        Me.colQuantity.FieldName = "Quantity"
        Me.colQuantity.Name = "colQuantity"
        '
        'colPrice
        '
        resources.ApplyResources(Me.colPrice, "colPrice")
        Me.colPrice.FieldName = "UnitPrice"
        Me.colPrice.Name = "colPrice"
        Me.colPrice.OptionsColumn.AllowEdit = False
        '
        'colManufacturingCountry
        '
        resources.ApplyResources(Me.colManufacturingCountry, "colManufacturingCountry")
        Me.colManufacturingCountry.FieldName = "ManufacturingCountry"
        Me.colManufacturingCountry.Name = "colManufacturingCountry"
        Me.colManufacturingCountry.OptionsColumn.AllowEdit = False
        '
        'colHsCode
        '
        resources.ApplyResources(Me.colHsCode, "colHsCode")
        Me.colHsCode.FieldName = "HsCode"
        Me.colHsCode.Name = "colHsCode"
        Me.colHsCode.OptionsColumn.AllowEdit = False
        '
        'tlpTotals
        '
        resources.ApplyResources(Me.tlpTotals, "tlpTotals")
        Me.tlpTotals.Controls.Add(Me.cmbCurrencies, 2, 0)
        Me.tlpTotals.Controls.Add(Me.lblTotal, 0, 0)
        Me.tlpTotals.Controls.Add(Me.txtTotalAmount, 1, 0)
        Me.tlpTotals.Name = "tlpTotals"
        '
        'cmbCurrencies
        '
        Me.cmbCurrencies.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbCurrencies.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCurrencies.DisplayMember = "Id"
        resources.ApplyResources(Me.cmbCurrencies, "cmbCurrencies")
        Me.cmbCurrencies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrencies.FormattingEnabled = True
        Me.cmbCurrencies.Name = "cmbCurrencies"
        Me.cmbCurrencies.Tag = "1"
        Me.cmbCurrencies.ValueMember = "Id"
        '
        'lblTotal
        '
        resources.ApplyResources(Me.lblTotal, "lblTotal")
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal.Name = "lblTotal"
        '
        'txtTotalAmount
        '
        resources.ApplyResources(Me.txtTotalAmount, "txtTotalAmount")
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.ReadOnly = True
        Me.txtTotalAmount.TabStop = False
        '
        'gcInvoiceDetails
        '
        Me.gcInvoiceDetails.Controls.Add(Me.tlpHeader)
        resources.ApplyResources(Me.gcInvoiceDetails, "gcInvoiceDetails")
        Me.gcInvoiceDetails.Name = "gcInvoiceDetails"
        '
        'tlpHeader
        '
        resources.ApplyResources(Me.tlpHeader, "tlpHeader")
        Me.tlpHeader.Controls.Add(Me.lblInvoiceNumber, 0, 0)
        Me.tlpHeader.Controls.Add(Me.txtExportReason, 1, 4)
        Me.tlpHeader.Controls.Add(Me.txtVAT_EIN_TAX_ID, 1, 3)
        Me.tlpHeader.Controls.Add(Me.lblVAT_EIN_TAX_ID, 0, 3)
        Me.tlpHeader.Controls.Add(Me.dtpInvoiceDate, 1, 2)
        Me.tlpHeader.Controls.Add(Me.txtInvoiceNo, 1, 0)
        Me.tlpHeader.Controls.Add(Me.lblWaybillNumber, 0, 1)
        Me.tlpHeader.Controls.Add(Me.lblInvoiceDate, 0, 2)
        Me.tlpHeader.Controls.Add(Me.lblReason, 0, 4)
        Me.tlpHeader.Controls.Add(Me.txtWaybillNo, 1, 1)
        Me.tlpHeader.Name = "tlpHeader"
        '
        'lblInvoiceNumber
        '
        resources.ApplyResources(Me.lblInvoiceNumber, "lblInvoiceNumber")
        Me.lblInvoiceNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblInvoiceNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        '
        'txtExportReason
        '
        Me.txtExportReason.AcceptsReturn = True
        Me.txtExportReason.BackColor = System.Drawing.SystemColors.Window
        Me.txtExportReason.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtExportReason, "txtExportReason")
        Me.txtExportReason.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExportReason.Name = "txtExportReason"
        '
        'txtVAT_EIN_TAX_ID
        '
        Me.txtVAT_EIN_TAX_ID.AcceptsReturn = True
        Me.txtVAT_EIN_TAX_ID.BackColor = System.Drawing.SystemColors.Window
        Me.txtVAT_EIN_TAX_ID.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtVAT_EIN_TAX_ID, "txtVAT_EIN_TAX_ID")
        Me.txtVAT_EIN_TAX_ID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVAT_EIN_TAX_ID.Name = "txtVAT_EIN_TAX_ID"
        Me.txtVAT_EIN_TAX_ID.Tag = ""
        '
        'lblVAT_EIN_TAX_ID
        '
        resources.ApplyResources(Me.lblVAT_EIN_TAX_ID, "lblVAT_EIN_TAX_ID")
        Me.lblVAT_EIN_TAX_ID.BackColor = System.Drawing.Color.Transparent
        Me.lblVAT_EIN_TAX_ID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVAT_EIN_TAX_ID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVAT_EIN_TAX_ID.Name = "lblVAT_EIN_TAX_ID"
        '
        'dtpInvoiceDate
        '
        resources.ApplyResources(Me.dtpInvoiceDate, "dtpInvoiceDate")
        Me.dtpInvoiceDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInvoiceDate.Name = "dtpInvoiceDate"
        Me.dtpInvoiceDate.Tag = "1"
        '
        'txtInvoiceNo
        '
        Me.txtInvoiceNo.AcceptsReturn = True
        Me.txtInvoiceNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvoiceNo.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtInvoiceNo, "txtInvoiceNo")
        Me.txtInvoiceNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Tag = ""
        '
        'lblWaybillNumber
        '
        resources.ApplyResources(Me.lblWaybillNumber, "lblWaybillNumber")
        Me.lblWaybillNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblWaybillNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaybillNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaybillNumber.Name = "lblWaybillNumber"
        '
        'lblInvoiceDate
        '
        resources.ApplyResources(Me.lblInvoiceDate, "lblInvoiceDate")
        Me.lblInvoiceDate.BackColor = System.Drawing.Color.Transparent
        Me.lblInvoiceDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceDate.Name = "lblInvoiceDate"
        '
        'lblReason
        '
        resources.ApplyResources(Me.lblReason, "lblReason")
        Me.lblReason.BackColor = System.Drawing.Color.Transparent
        Me.lblReason.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReason.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReason.Name = "lblReason"
        '
        'txtWaybillNo
        '
        Me.txtWaybillNo.AcceptsReturn = True
        Me.txtWaybillNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtWaybillNo.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtWaybillNo, "txtWaybillNo")
        Me.txtWaybillNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWaybillNo.Name = "txtWaybillNo"
        Me.txtWaybillNo.Tag = "1"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'colReference
        '
        resources.ApplyResources(Me.colReference, "colReference")
        Me.colReference.FieldName = "Reference"
        Me.colReference.Name = "colReference"
        '
        'frmCommercialInvoice
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcCommercialInvoice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommercialInvoice"
        Me.Ribbon = Me.rcCommercialInvoice
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcCommercialInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpInvoice.ResumeLayout(False)
        CType(Me.gcInvoiceItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcInvoiceItems.ResumeLayout(False)
        Me.tlpDetails.ResumeLayout(False)
        CType(Me.grdInvoiceItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvInvoiceItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpTotals.ResumeLayout(False)
        Me.tlpTotals.PerformLayout()
        CType(Me.gcInvoiceDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcInvoiceDetails.ResumeLayout(False)
        Me.tlpHeader.ResumeLayout(False)
        Me.tlpHeader.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcCommercialInvoice As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgCommercialInvoice As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddInvoiceItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditInvoiceItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteInvoiceItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInvoiceItems As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents tlpInvoice As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcInvoiceDetails As DevExpress.XtraEditors.GroupControl
    Public WithEvents txtInvoiceNo As System.Windows.Forms.TextBox
    Public WithEvents txtWaybillNo As System.Windows.Forms.TextBox
    Public WithEvents dtpInvoiceDate As System.Windows.Forms.DateTimePicker
    Public WithEvents txtExportReason As System.Windows.Forms.TextBox
    Private WithEvents lblInvoiceNumber As System.Windows.Forms.Label
    Private WithEvents lblWaybillNumber As System.Windows.Forms.Label
    Private WithEvents lblInvoiceDate As System.Windows.Forms.Label
    Private WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents gcInvoiceItems As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtTotalAmount As System.Windows.Forms.TextBox
    Friend WithEvents grdInvoiceItems As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvInvoiceItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colUnit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colQuantity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPrice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colManufacturingCountry As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmbCurrencies As System.Windows.Forms.ComboBox
    Public WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgPrinting As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Friend WithEvents colHsCode As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents txtVAT_EIN_TAX_ID As System.Windows.Forms.TextBox
    Private WithEvents lblVAT_EIN_TAX_ID As System.Windows.Forms.Label
    Friend WithEvents tlpDetails As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpTotals As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents colReference As DevExpress.XtraGrid.Columns.GridColumn
End Class
