<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBulkUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBulkUpdate))
        Me.rcBulkUpdate = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOk = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpBulkUpdate = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgBulkUpdate = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpBulkUpdate = New System.Windows.Forms.TableLayoutPanel()
        Me.grdBulkUpdate = New DevExpress.XtraGrid.GridControl()
        Me.grdvBulkUpdate = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colField = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcWaybills = New DevExpress.XtraEditors.GroupControl()
        Me.lbWaybills = New System.Windows.Forms.ListBox()
        CType(Me.rcBulkUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpBulkUpdate.SuspendLayout()
        CType(Me.grdBulkUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvBulkUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcWaybills, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcWaybills.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcBulkUpdate
        '
        resources.ApplyResources(Me.rcBulkUpdate, "rcBulkUpdate")
        Me.rcBulkUpdate.ApplicationIcon = My.Resources.Resources.edit_shipment_32
        '
        '
        '
        Me.rcBulkUpdate.ExpandCollapseItem.Id = 0
        Me.rcBulkUpdate.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcBulkUpdate.ExpandCollapseItem, Me.bbiOk, Me.bbiCancel})
        Me.rcBulkUpdate.MaxItemId = 2
        Me.rcBulkUpdate.Name = "rcBulkUpdate"
        Me.rcBulkUpdate.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpBulkUpdate})
        Me.rcBulkUpdate.ShowToolbarCustomizeItem = False
        Me.rcBulkUpdate.StatusBar = Me.RibbonStatusBar
        Me.rcBulkUpdate.Toolbar.ShowCustomizeItem = False
        '
        'bbiOk
        '
        resources.ApplyResources(Me.bbiOk, "bbiOk")
        Me.bbiOk.Glyph = My.Resources.Resources.Ok_Red
        Me.bbiOk.Id = 0
        Me.bbiOk.LargeGlyph = My.Resources.Resources.Ok_Red
        Me.bbiOk.Name = "bbiOk"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Glyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpBulkUpdate
        '
        Me.rpBulkUpdate.Appearance.Options.UseTextOptions = True
        Me.rpBulkUpdate.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.rpBulkUpdate.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgBulkUpdate})
        Me.rpBulkUpdate.Name = "rpBulkUpdate"
        resources.ApplyResources(Me.rpBulkUpdate, "rpBulkUpdate")
        '
        'rpgBulkUpdate
        '
        Me.rpgBulkUpdate.AllowTextClipping = False
        Me.rpgBulkUpdate.ItemLinks.Add(Me.bbiOk)
        Me.rpgBulkUpdate.ItemLinks.Add(Me.bbiCancel)
        Me.rpgBulkUpdate.Name = "rpgBulkUpdate"
        Me.rpgBulkUpdate.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgBulkUpdate, "rpgBulkUpdate")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcBulkUpdate
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpBulkUpdate)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpBulkUpdate
        '
        resources.ApplyResources(Me.tlpBulkUpdate, "tlpBulkUpdate")
        Me.tlpBulkUpdate.Controls.Add(Me.grdBulkUpdate, 0, 0)
        Me.tlpBulkUpdate.Controls.Add(Me.gcWaybills, 0, 0)
        Me.tlpBulkUpdate.Name = "tlpBulkUpdate"
        '
        'grdBulkUpdate
        '
        resources.ApplyResources(Me.grdBulkUpdate, "grdBulkUpdate")
        Me.grdBulkUpdate.EmbeddedNavigator.Margin = CType(resources.GetObject("grdBulkUpdate.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdBulkUpdate.MainView = Me.grdvBulkUpdate
        Me.grdBulkUpdate.Name = "grdBulkUpdate"
        Me.grdBulkUpdate.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvBulkUpdate})
        '
        'grdvBulkUpdate
        '
        Me.grdvBulkUpdate.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colField, Me.colValue})
        Me.grdvBulkUpdate.GridControl = Me.grdBulkUpdate
        Me.grdvBulkUpdate.Name = "grdvBulkUpdate"
        Me.grdvBulkUpdate.OptionsCustomization.AllowColumnMoving = False
        Me.grdvBulkUpdate.OptionsCustomization.AllowFilter = False
        Me.grdvBulkUpdate.OptionsCustomization.AllowGroup = False
        Me.grdvBulkUpdate.OptionsFilter.AllowFilterEditor = False
        Me.grdvBulkUpdate.OptionsView.ShowGroupPanel = False
        resources.ApplyResources(Me.grdvBulkUpdate, "grdvBulkUpdate")
        '
        'colField
        '
        resources.ApplyResources(Me.colField, "colField")
        Me.colField.FieldName = "DisplayName"
        Me.colField.Name = "colField"
        Me.colField.OptionsColumn.AllowEdit = False
        '
        'colValue
        '
        resources.ApplyResources(Me.colValue, "colValue")
        Me.colValue.FieldName = "Value"
        Me.colValue.Name = "colValue"
        '
        'gcWaybills
        '
        Me.gcWaybills.Controls.Add(Me.lbWaybills)
        resources.ApplyResources(Me.gcWaybills, "gcWaybills")
        Me.gcWaybills.Name = "gcWaybills"
        '
        'lbWaybills
        '
        resources.ApplyResources(Me.lbWaybills, "lbWaybills")
        Me.lbWaybills.FormattingEnabled = True
        Me.lbWaybills.Name = "lbWaybills"
        Me.lbWaybills.SelectionMode = System.Windows.Forms.SelectionMode.None
        '
        'frmBulkUpdate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcBulkUpdate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBulkUpdate"
        Me.Ribbon = Me.rcBulkUpdate
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcBulkUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpBulkUpdate.ResumeLayout(False)
        CType(Me.grdBulkUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvBulkUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcWaybills, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWaybills.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcBulkUpdate As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpBulkUpdate As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgBulkUpdate As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiOk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlpBulkUpdate As TableLayoutPanel
    Friend WithEvents gcWaybills As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lbWaybills As ListBox
    Friend WithEvents grdBulkUpdate As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvBulkUpdate As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colField As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colValue As DevExpress.XtraGrid.Columns.GridColumn
End Class
