<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPostCodesSelection
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPostCodesSelection))
        Me.rcPostCodeSelection = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOK = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpPostCodeSelection = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgPostCodeSelection = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.grdResults = New DevExpress.XtraGrid.GridControl()
        Me.grdvResults = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPostCode = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.rcPostCodeSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcPostCodeSelection
        '
        resources.ApplyResources(Me.rcPostCodeSelection, "rcPostCodeSelection")
        Me.rcPostCodeSelection.ApplicationIcon = My.Resources.Resources.address_book_backup_32
        '
        '
        '
        Me.rcPostCodeSelection.ExpandCollapseItem.Id = 0
        Me.rcPostCodeSelection.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcPostCodeSelection.ExpandCollapseItem, Me.bbiOK, Me.bbiCancel})
        Me.rcPostCodeSelection.MaxItemId = 2
        Me.rcPostCodeSelection.Name = "rcPostCodeSelection"
        Me.rcPostCodeSelection.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpPostCodeSelection})
        Me.rcPostCodeSelection.ShowToolbarCustomizeItem = False
        Me.rcPostCodeSelection.StatusBar = Me.RibbonStatusBar
        Me.rcPostCodeSelection.Toolbar.ShowCustomizeItem = False
        '
        'bbiOK
        '
        resources.ApplyResources(Me.bbiOK, "bbiOK")
        Me.bbiOK.Glyph = My.Resources.Resources.Ok_Red
        Me.bbiOK.Id = 0
        Me.bbiOK.LargeGlyph = My.Resources.Resources.Ok_Red
        Me.bbiOK.Name = "bbiOK"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Glyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpPostCodeSelection
        '
        Me.rpPostCodeSelection.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgPostCodeSelection})
        Me.rpPostCodeSelection.Name = "rpPostCodeSelection"
        resources.ApplyResources(Me.rpPostCodeSelection, "rpPostCodeSelection")
        '
        'rpgPostCodeSelection
        '
        Me.rpgPostCodeSelection.ItemLinks.Add(Me.bbiOK)
        Me.rpgPostCodeSelection.ItemLinks.Add(Me.bbiCancel)
        Me.rpgPostCodeSelection.Name = "rpgPostCodeSelection"
        Me.rpgPostCodeSelection.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgPostCodeSelection, "rpgPostCodeSelection")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcPostCodeSelection
        '
        'ClientPanel
        '
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.grdResults)
        Me.ClientPanel.Name = "ClientPanel"
        '
        'grdResults
        '
        resources.ApplyResources(Me.grdResults, "grdResults")
        '
        '
        '
        Me.grdResults.EmbeddedNavigator.AccessibleDescription = resources.GetString("grdResults.EmbeddedNavigator.AccessibleDescription")
        Me.grdResults.EmbeddedNavigator.AccessibleName = resources.GetString("grdResults.EmbeddedNavigator.AccessibleName")
        Me.grdResults.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grdResults.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grdResults.EmbeddedNavigator.Anchor = CType(resources.GetObject("grdResults.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grdResults.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("grdResults.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.grdResults.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grdResults.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grdResults.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grdResults.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grdResults.EmbeddedNavigator.Margin = CType(resources.GetObject("grdResults.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdResults.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("grdResults.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.grdResults.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grdResults.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grdResults.EmbeddedNavigator.ToolTip = resources.GetString("grdResults.EmbeddedNavigator.ToolTip")
        Me.grdResults.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grdResults.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grdResults.EmbeddedNavigator.ToolTipTitle = resources.GetString("grdResults.EmbeddedNavigator.ToolTipTitle")
        Me.grdResults.MainView = Me.grdvResults
        Me.grdResults.Name = "grdResults"
        Me.grdResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvResults})
        '
        'grdvResults
        '
        resources.ApplyResources(Me.grdvResults, "grdvResults")
        Me.grdvResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCountry, Me.colCity, Me.colPostCode})
        Me.grdvResults.GridControl = Me.grdResults
        Me.grdvResults.Name = "grdvResults"
        Me.grdvResults.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvResults.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvResults.OptionsBehavior.Editable = False
        Me.grdvResults.OptionsCustomization.AllowFilter = False
        Me.grdvResults.OptionsMenu.EnableColumnMenu = False
        Me.grdvResults.OptionsMenu.EnableFooterMenu = False
        Me.grdvResults.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdvResults.OptionsView.ShowGroupPanel = False
        '
        'colCountry
        '
        resources.ApplyResources(Me.colCountry, "colCountry")
        Me.colCountry.FieldName = "CountryCode"
        Me.colCountry.Name = "colCountry"
        '
        'colCity
        '
        resources.ApplyResources(Me.colCity, "colCity")
        Me.colCity.FieldName = "CityName"
        Me.colCity.Name = "colCity"
        '
        'colPostCode
        '
        resources.ApplyResources(Me.colPostCode, "colPostCode")
        Me.colPostCode.FieldName = "PostCodeFinal"
        Me.colPostCode.Name = "colPostCode"
        '
        'frmPostCodesSelection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcPostCodeSelection)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPostCodesSelection"
        Me.Ribbon = Me.rcPostCodeSelection
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcPostCodeSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcPostCodeSelection As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpPostCodeSelection As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgPostCodeSelection As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grdResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCountry As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPostCode As DevExpress.XtraGrid.Columns.GridColumn
End Class
