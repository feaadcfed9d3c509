<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanToPrint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanToPrint))
        Me.rcScanToPrint = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiCounter = New DevExpress.XtraBars.BarStaticItem()
        Me.rpEditingTools = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgEditingTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemPopupContainerEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.gbScanToPrintInformation = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.rbClickToShip = New System.Windows.Forms.RadioButton()
        Me.pbSpeakers = New System.Windows.Forms.PictureBox()
        Me.rbExternalSources = New System.Windows.Forms.RadioButton()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.cmbTemplates = New System.Windows.Forms.ComboBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.lblField = New System.Windows.Forms.Label()
        Me.cmbConditions = New System.Windows.Forms.ComboBox()
        Me.chkPreviewWaybill = New System.Windows.Forms.CheckBox()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        Me.components = New System.ComponentModel.Container()
        Me.ttpScanToPrint = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.rcScanToPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.gbScanToPrintInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbScanToPrintInformation.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.pbSpeakers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcScanToPrint
        '
        resources.ApplyResources(Me.rcScanToPrint, "rcScanToPrint")
        Me.rcScanToPrint.ApplicationIcon = My.Resources.Resources.ScanToPrint_32
        '
        '
        '
        Me.rcScanToPrint.ExpandCollapseItem.Id = 0
        Me.rcScanToPrint.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcScanToPrint.ExpandCollapseItem, Me.bbiPrint, Me.bbiCancel, Me.bsiCounter})
        Me.rcScanToPrint.MaxItemId = 7
        Me.rcScanToPrint.Name = "rcScanToPrint"
        Me.rcScanToPrint.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpEditingTools})
        Me.rcScanToPrint.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPopupContainerEdit1, Me.RepositoryItemGridLookUpEdit1, Me.RepositoryItemMemoEdit1})
        Me.rcScanToPrint.ShowToolbarCustomizeItem = False
        Me.rcScanToPrint.StatusBar = Me.RibbonStatusBar
        Me.rcScanToPrint.Toolbar.ShowCustomizeItem = False
        '
        'bbiPrint
        '
        resources.ApplyResources(Me.bbiPrint, "bbiPrint")
        Me.bbiPrint.Glyph = My.Resources.Resources.preview_label_16
        Me.bbiPrint.Id = 0
        Me.bbiPrint.LargeGlyph = My.Resources.Resources.preview_label_32
        Me.bbiPrint.Name = "bbiPrint"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Glyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'bsiCounter
        '
        resources.ApplyResources(Me.bsiCounter, "bsiCounter")
        Me.bsiCounter.Id = 6
        Me.bsiCounter.Name = "bsiCounter"
        Me.bsiCounter.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'rpEditingTools
        '
        Me.rpEditingTools.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgEditingTools})
        Me.rpEditingTools.Name = "rpEditingTools"
        resources.ApplyResources(Me.rpEditingTools, "rpEditingTools")
        '
        'rpgEditingTools
        '
        Me.rpgEditingTools.ItemLinks.Add(Me.bbiPrint)
        Me.rpgEditingTools.ItemLinks.Add(Me.bbiCancel)
        Me.rpgEditingTools.Name = "rpgEditingTools"
        Me.rpgEditingTools.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgEditingTools, "rpgEditingTools")
        '
        'RepositoryItemPopupContainerEdit1
        '
        resources.ApplyResources(Me.RepositoryItemPopupContainerEdit1, "RepositoryItemPopupContainerEdit1")
        Me.RepositoryItemPopupContainerEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemPopupContainerEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemPopupContainerEdit1.Name = "RepositoryItemPopupContainerEdit1"
        '
        'RepositoryItemGridLookUpEdit1
        '
        resources.ApplyResources(Me.RepositoryItemGridLookUpEdit1, "RepositoryItemGridLookUpEdit1")
        Me.RepositoryItemGridLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemGridLookUpEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemGridLookUpEdit1.Name = "RepositoryItemGridLookUpEdit1"
        Me.RepositoryItemGridLookUpEdit1.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.bsiCounter)
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcScanToPrint
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.gbScanToPrintInformation)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'gbScanToPrintInformation
        '
        Me.gbScanToPrintInformation.Controls.Add(Me.tlpFields)
        resources.ApplyResources(Me.gbScanToPrintInformation, "gbScanToPrintInformation")
        Me.gbScanToPrintInformation.Name = "gbScanToPrintInformation"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.rbClickToShip, 1, 0)
        Me.tlpFields.Controls.Add(Me.pbSpeakers, 2, 4)
        Me.tlpFields.Controls.Add(Me.rbExternalSources, 2, 0)
        Me.tlpFields.Controls.Add(Me.lblSource, 0, 1)
        Me.tlpFields.Controls.Add(Me.txtValue, 1, 3)
        Me.tlpFields.Controls.Add(Me.cmbTemplates, 1, 1)
        Me.tlpFields.Controls.Add(Me.lblValue, 0, 3)
        Me.tlpFields.Controls.Add(Me.lblField, 0, 2)
        Me.tlpFields.Controls.Add(Me.cmbConditions, 1, 2)
        Me.tlpFields.Controls.Add(Me.chkPreviewWaybill, 1, 4)
        Me.tlpFields.Name = "tlpFields"
        '
        'rbClickToShip
        '
        resources.ApplyResources(Me.rbClickToShip, "rbClickToShip")
        Me.rbClickToShip.Name = "rbClickToShip"
        Me.rbClickToShip.TabStop = True
        Me.rbClickToShip.UseVisualStyleBackColor = True
        '
        'pbSpeakers
        '
        Me.pbSpeakers.Image = My.Resources.Resources.Speaker_32
        resources.ApplyResources(Me.pbSpeakers, "pbSpeakers")
        Me.pbSpeakers.Name = "pbSpeakers"
        Me.pbSpeakers.TabStop = False
        Me.ttpScanToPrint.SetToolTip(Me.pbSpeakers, resources.GetString("pbSpeakers.ToolTip"))
        '
        'rbExternalSources
        '
        resources.ApplyResources(Me.rbExternalSources, "rbExternalSources")
        Me.rbExternalSources.Name = "rbExternalSources"
        Me.rbExternalSources.TabStop = True
        Me.rbExternalSources.UseVisualStyleBackColor = True
        '
        'lblSource
        '
        resources.ApplyResources(Me.lblSource, "lblSource")
        Me.lblSource.Name = "lblSource"
        '
        'txtValue
        '
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Tag = "1"
        '
        'cmbTemplates
        '
        resources.ApplyResources(Me.cmbTemplates, "cmbTemplates")
        Me.cmbTemplates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplates.FormattingEnabled = True
        Me.cmbTemplates.Name = "cmbTemplates"
        Me.cmbTemplates.Tag = "1"
        '
        'lblValue
        '
        resources.ApplyResources(Me.lblValue, "lblValue")
        Me.lblValue.Name = "lblValue"
        '
        'lblField
        '
        resources.ApplyResources(Me.lblField, "lblField")
        Me.lblField.Name = "lblField"
        '
        'cmbConditions
        '
        resources.ApplyResources(Me.cmbConditions, "cmbConditions")
        Me.cmbConditions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConditions.FormattingEnabled = True
        Me.cmbConditions.Name = "cmbConditions"
        Me.cmbConditions.Tag = "1"
        '
        'chkPreviewWaybill
        '
        resources.ApplyResources(Me.chkPreviewWaybill, "chkPreviewWaybill")
        Me.chkPreviewWaybill.Name = "chkPreviewWaybill"
        Me.chkPreviewWaybill.UseVisualStyleBackColor = True
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmScanToPrint
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcScanToPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScanToPrint"
        Me.Ribbon = Me.rcScanToPrint
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcScanToPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPopupContainerEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.gbScanToPrintInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbScanToPrintInformation.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.pbSpeakers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcScanToPrint As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpEditingTools As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgEditingTools As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gbScanToPrintInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents cmbConditions As System.Windows.Forms.ComboBox
    Friend WithEvents lblField As System.Windows.Forms.Label
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents cmbTemplates As System.Windows.Forms.ComboBox
    Friend WithEvents chkPreviewWaybill As System.Windows.Forms.CheckBox
    Friend WithEvents RepositoryItemPopupContainerEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents rbExternalSources As System.Windows.Forms.RadioButton
    Friend WithEvents rbClickToShip As System.Windows.Forms.RadioButton
    Friend WithEvents bsiCounter As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents pbSpeakers As System.Windows.Forms.PictureBox
    Friend WithEvents ttpScanToPrint As System.Windows.Forms.ToolTip
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
End Class
