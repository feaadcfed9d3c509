<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccounts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccounts))
        Me.rcManageAccounts = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiAddAccount = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteAccount = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditAccount = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgManageAccounts = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.grdAccounts = New DevExpress.XtraGrid.GridControl()
        Me.grdvAccounts = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTaxID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDOM_ARCC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEXP_ARCC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDOM_ASCC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEXP_ASCC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDOM_ThrdParty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEXP_ThrdParty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIsBlocked = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.rcManageAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcManageAccounts
        '
        resources.ApplyResources(Me.rcManageAccounts, "rcManageAccounts")
        Me.rcManageAccounts.ApplicationIcon = My.Resources.Resources.manage_accounts_32
        Me.rcManageAccounts.ExpandCollapseItem.Id = 0
        Me.rcManageAccounts.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcManageAccounts.ExpandCollapseItem, Me.bbiAddAccount, Me.bbiDeleteAccount, Me.bbiCancel, Me.bbiEditAccount})
        Me.rcManageAccounts.MaxItemId = 4
        Me.rcManageAccounts.Name = "rcManageAccounts"
        Me.rcManageAccounts.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcManageAccounts.ShowToolbarCustomizeItem = False
        Me.rcManageAccounts.StatusBar = Me.RibbonStatusBar
        Me.rcManageAccounts.Toolbar.ShowCustomizeItem = False
        '
        'bbiAddAccount
        '
        resources.ApplyResources(Me.bbiAddAccount, "bbiAddAccount")
        Me.bbiAddAccount.Id = 0
        Me.bbiAddAccount.LargeGlyph = My.Resources.Resources.Add_Account
        Me.bbiAddAccount.Name = "bbiAddAccount"
        '
        'bbiDeleteAccount
        '
        resources.ApplyResources(Me.bbiDeleteAccount, "bbiDeleteAccount")
        Me.bbiDeleteAccount.Id = 1
        Me.bbiDeleteAccount.LargeGlyph = My.Resources.Resources.Delete_Account
        Me.bbiDeleteAccount.Name = "bbiDeleteAccount"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 2
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'bbiEditAccount
        '
        resources.ApplyResources(Me.bbiEditAccount, "bbiEditAccount")
        Me.bbiEditAccount.Id = 3
        Me.bbiEditAccount.LargeGlyph = My.Resources.Resources.edit_entry_32
        Me.bbiEditAccount.Name = "bbiEditAccount"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgManageAccounts})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgManageAccounts
        '
        Me.rpgManageAccounts.ItemLinks.Add(Me.bbiAddAccount)
        Me.rpgManageAccounts.ItemLinks.Add(Me.bbiEditAccount)
        Me.rpgManageAccounts.ItemLinks.Add(Me.bbiDeleteAccount)
        Me.rpgManageAccounts.ItemLinks.Add(Me.bbiCancel)
        Me.rpgManageAccounts.Name = "rpgManageAccounts"
        Me.rpgManageAccounts.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgManageAccounts, "rpgManageAccounts")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcManageAccounts
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.grdAccounts)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'grdAccounts
        '
        resources.ApplyResources(Me.grdAccounts, "grdAccounts")
        '
        '
        '
        Me.grdAccounts.EmbeddedNavigator.Margin = CType(resources.GetObject("grdAccounts.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdAccounts.MainView = Me.grdvAccounts
        Me.grdAccounts.Name = "grdAccounts"
        Me.grdAccounts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvAccounts})
        '
        'grdvAccounts
        '
        Me.grdvAccounts.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colName, Me.colNumber, Me.colTaxID, Me.colDOM_ARCC, Me.colEXP_ARCC, Me.colDOM_ASCC, Me.colEXP_ASCC, Me.colDOM_ThrdParty, Me.colEXP_ThrdParty, Me.colIsBlocked})
        Me.grdvAccounts.GridControl = Me.grdAccounts
        Me.grdvAccounts.Name = "grdvAccounts"
        Me.grdvAccounts.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvAccounts.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvAccounts.OptionsFilter.AllowColumnMRUFilterList = False
        Me.grdvAccounts.OptionsFilter.AllowFilterEditor = False
        Me.grdvAccounts.OptionsFilter.AllowMRUFilterList = False
        Me.grdvAccounts.OptionsView.ColumnAutoWidth = False
        '
        'colName
        '
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.FieldName = "Name"
        Me.colName.Name = "colName"
        Me.colName.OptionsColumn.AllowEdit = False
        Me.colName.OptionsColumn.AllowFocus = False
        '
        'colNumber
        '
        resources.ApplyResources(Me.colNumber, "colNumber")
        Me.colNumber.FieldName = "Number"
        Me.colNumber.Name = "colNumber"
        Me.colNumber.OptionsColumn.AllowEdit = False
        Me.colNumber.OptionsColumn.AllowFocus = False
        '
        'colTaxID
        '
        resources.ApplyResources(Me.colTaxID, "colTaxID")
        Me.colTaxID.FieldName = "TaxID"
        Me.colTaxID.Name = "colTaxID"
        Me.colTaxID.OptionsColumn.AllowEdit = False
        Me.colTaxID.OptionsColumn.AllowFocus = False
        '
        'colDOM_ARCC
        '
        resources.ApplyResources(Me.colDOM_ARCC, "colDOM_ARCC")
        Me.colDOM_ARCC.FieldName = "DOM_ARCC"
        Me.colDOM_ARCC.Name = "colDOM_ARCC"
        Me.colDOM_ARCC.OptionsColumn.AllowEdit = False
        Me.colDOM_ARCC.OptionsColumn.AllowFocus = False
        '
        'colEXP_ARCC
        '
        resources.ApplyResources(Me.colEXP_ARCC, "colEXP_ARCC")
        Me.colEXP_ARCC.FieldName = "EXP_ARCC"
        Me.colEXP_ARCC.Name = "colEXP_ARCC"
        Me.colEXP_ARCC.OptionsColumn.AllowEdit = False
        Me.colEXP_ARCC.OptionsColumn.AllowFocus = False
        '
        'colDOM_ASCC
        '
        resources.ApplyResources(Me.colDOM_ASCC, "colDOM_ASCC")
        Me.colDOM_ASCC.FieldName = "DOM_ASCC"
        Me.colDOM_ASCC.Name = "colDOM_ASCC"
        Me.colDOM_ASCC.OptionsColumn.AllowEdit = False
        Me.colDOM_ASCC.OptionsColumn.AllowFocus = False
        '
        'colEXP_ASCC
        '
        resources.ApplyResources(Me.colEXP_ASCC, "colEXP_ASCC")
        Me.colEXP_ASCC.FieldName = "EXP_ASCC"
        Me.colEXP_ASCC.Name = "colEXP_ASCC"
        Me.colEXP_ASCC.OptionsColumn.AllowEdit = False
        Me.colEXP_ASCC.OptionsColumn.AllowFocus = False
        '
        'colDOM_ThrdParty
        '
        resources.ApplyResources(Me.colDOM_ThrdParty, "colDOM_ThrdParty")
        Me.colDOM_ThrdParty.FieldName = "DOM_ThrdParty"
        Me.colDOM_ThrdParty.Name = "colDOM_ThrdParty"
        Me.colDOM_ThrdParty.OptionsColumn.AllowEdit = False
        Me.colDOM_ThrdParty.OptionsColumn.AllowFocus = False
        '
        'colEXP_ThrdParty
        '
        resources.ApplyResources(Me.colEXP_ThrdParty, "colEXP_ThrdParty")
        Me.colEXP_ThrdParty.FieldName = "EXP_ThrdParty"
        Me.colEXP_ThrdParty.Name = "colEXP_ThrdParty"
        Me.colEXP_ThrdParty.OptionsColumn.AllowEdit = False
        Me.colEXP_ThrdParty.OptionsColumn.AllowFocus = False
        '
        'colIsBlocked
        '
        resources.ApplyResources(Me.colIsBlocked, "colIsBlocked")
        Me.colIsBlocked.FieldName = "IsBlocked"
        Me.colIsBlocked.Name = "colIsBlocked"
        Me.colIsBlocked.OptionsColumn.AllowEdit = False
        Me.colIsBlocked.OptionsColumn.AllowFocus = False
        '
        'frmAccounts
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcManageAccounts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccounts"
        Me.Ribbon = Me.rcManageAccounts
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcManageAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcManageAccounts As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgManageAccounts As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiAddAccount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteAccount As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdAccounts As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvAccounts As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDOM_ARCC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEXP_ARCC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDOM_ASCC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEXP_ASCC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDOM_ThrdParty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEXP_ThrdParty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsBlocked As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTaxID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bbiEditAccount As DevExpress.XtraBars.BarButtonItem
End Class
