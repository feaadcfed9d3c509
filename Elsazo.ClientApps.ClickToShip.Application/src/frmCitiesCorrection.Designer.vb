<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCitiesCorrection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCitiesCorrection))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.grdvWaybills = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colWaybillNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSentby = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRecipientName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRecipientContact = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRecipientCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRecipientCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grdCities = New DevExpress.XtraGrid.GridControl()
        Me.grdvCities = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCountryCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colInvalidCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colValidCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rcCitiesCorrection = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOk = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpCitiesCorrection = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgEditingTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpCities = New System.Windows.Forms.TableLayoutPanel()
        Me.chkbAddToDirectory = New System.Windows.Forms.CheckBox()
        Me.ValidationProvider1 = New ValidationProvider()
        CType(Me.grdvWaybills, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCities, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvCities, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rcCitiesCorrection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpCities.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdvWaybills
        '
        Me.grdvWaybills.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colWaybillNumber, Me.colSentby, Me.colRecipientName, Me.colRecipientContact, Me.colRecipientCity, Me.colRecipientCountry})
        Me.grdvWaybills.GridControl = Me.grdCities
        Me.grdvWaybills.Name = "grdvWaybills"
        Me.grdvWaybills.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvWaybills.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdvWaybills.OptionsCustomization.AllowGroup = False
        Me.grdvWaybills.OptionsView.ShowGroupPanel = False
        '
        'colWaybillNumber
        '
        resources.ApplyResources(Me.colWaybillNumber, "colWaybillNumber")
        Me.colWaybillNumber.FieldName = "Waybill_No"
        Me.colWaybillNumber.Name = "colWaybillNumber"
        Me.colWaybillNumber.OptionsColumn.AllowEdit = False
        '
        'colSentby
        '
        resources.ApplyResources(Me.colSentby, "colSentby")
        Me.colSentby.FieldName = "Sentby_Login"
        Me.colSentby.Name = "colSentby"
        Me.colSentby.OptionsColumn.AllowEdit = False
        '
        'colRecipientName
        '
        resources.ApplyResources(Me.colRecipientName, "colRecipientName")
        Me.colRecipientName.FieldName = "Rcpt_Name"
        Me.colRecipientName.Name = "colRecipientName"
        Me.colRecipientName.OptionsColumn.AllowEdit = False
        '
        'colRecipientContact
        '
        resources.ApplyResources(Me.colRecipientContact, "colRecipientContact")
        Me.colRecipientContact.FieldName = "Rcpt_Co_Dept"
        Me.colRecipientContact.Name = "colRecipientContact"
        Me.colRecipientContact.OptionsColumn.AllowEdit = False
        '
        'colRecipientCity
        '
        resources.ApplyResources(Me.colRecipientCity, "colRecipientCity")
        Me.colRecipientCity.FieldName = "Rcpt_City"
        Me.colRecipientCity.Name = "colRecipientCity"
        Me.colRecipientCity.OptionsColumn.AllowEdit = False
        '
        'colRecipientCountry
        '
        resources.ApplyResources(Me.colRecipientCountry, "colRecipientCountry")
        Me.colRecipientCountry.FieldName = "Rcpt_Country"
        Me.colRecipientCountry.Name = "colRecipientCountry"
        Me.colRecipientCountry.OptionsColumn.AllowEdit = False
        '
        'grdCities
        '
        resources.ApplyResources(Me.grdCities, "grdCities")
        Me.grdCities.EmbeddedNavigator.Margin = CType(resources.GetObject("grdCities.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        GridLevelNode1.LevelTemplate = Me.grdvWaybills
        GridLevelNode1.RelationName = "Waybills"
        Me.grdCities.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grdCities.MainView = Me.grdvCities
        Me.grdCities.Name = "grdCities"
        Me.grdCities.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvCities, Me.grdvWaybills})
        '
        'grdvCities
        '
        Me.grdvCities.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCountryCode, Me.colInvalidCity, Me.colValidCity})
        Me.grdvCities.GridControl = Me.grdCities
        Me.grdvCities.Name = "grdvCities"
        Me.grdvCities.OptionsCustomization.AllowColumnMoving = False
        Me.grdvCities.OptionsCustomization.AllowFilter = False
        Me.grdvCities.OptionsCustomization.AllowGroup = False
        Me.grdvCities.OptionsFilter.AllowFilterEditor = False
        Me.grdvCities.OptionsView.ShowGroupPanel = False
        resources.ApplyResources(Me.grdvCities, "grdvCities")
        '
        'colCountryCode
        '
        resources.ApplyResources(Me.colCountryCode, "colCountryCode")
        Me.colCountryCode.FieldName = "CountryCode"
        Me.colCountryCode.Name = "colCountryCode"
        Me.colCountryCode.OptionsColumn.AllowEdit = False
        '
        'colInvalidCity
        '
        resources.ApplyResources(Me.colInvalidCity, "colInvalidCity")
        Me.colInvalidCity.FieldName = "InvalidCityName"
        Me.colInvalidCity.Name = "colInvalidCity"
        Me.colInvalidCity.OptionsColumn.AllowEdit = False
        '
        'colValidCity
        '
        resources.ApplyResources(Me.colValidCity, "colValidCity")
        Me.colValidCity.FieldName = "ValidCityName"
        Me.colValidCity.Name = "colValidCity"
        '
        'rcCitiesCorrection
        '
        resources.ApplyResources(Me.rcCitiesCorrection, "rcCitiesCorrection")
        Me.rcCitiesCorrection.ApplicationIcon = My.Resources.Resources.spellcheck_32
        Me.rcCitiesCorrection.ExpandCollapseItem.Id = 0
        Me.rcCitiesCorrection.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcCitiesCorrection.ExpandCollapseItem, Me.bbiOk, Me.bbiCancel})
        Me.rcCitiesCorrection.MaxItemId = 2
        Me.rcCitiesCorrection.Name = "rcCitiesCorrection"
        Me.rcCitiesCorrection.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpCitiesCorrection})
        Me.rcCitiesCorrection.ShowToolbarCustomizeItem = False
        Me.rcCitiesCorrection.StatusBar = Me.RibbonStatusBar
        Me.rcCitiesCorrection.Toolbar.ShowCustomizeItem = False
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
        Me.bbiCancel.Glyph = My.Resources.Resources.Cancel_Small
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpCitiesCorrection
        '
        Me.rpCitiesCorrection.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgEditingTools})
        Me.rpCitiesCorrection.Name = "rpCitiesCorrection"
        resources.ApplyResources(Me.rpCitiesCorrection, "rpCitiesCorrection")
        '
        'rpgEditingTools
        '
        Me.rpgEditingTools.ItemLinks.Add(Me.bbiOk)
        Me.rpgEditingTools.ItemLinks.Add(Me.bbiCancel)
        Me.rpgEditingTools.Name = "rpgEditingTools"
        Me.rpgEditingTools.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgEditingTools, "rpgEditingTools")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcCitiesCorrection
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpCities)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpCities
        '
        resources.ApplyResources(Me.tlpCities, "tlpCities")
        Me.tlpCities.Controls.Add(Me.grdCities, 0, 0)
        Me.tlpCities.Controls.Add(Me.chkbAddToDirectory, 0, 1)
        Me.tlpCities.Name = "tlpCities"
        '
        'chkbAddToDirectory
        '
        resources.ApplyResources(Me.chkbAddToDirectory, "chkbAddToDirectory")
        Me.chkbAddToDirectory.Name = "chkbAddToDirectory"
        Me.chkbAddToDirectory.UseVisualStyleBackColor = True
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmCitiesCorrection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcCitiesCorrection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCitiesCorrection"
        Me.Ribbon = Me.rcCitiesCorrection
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.grdvWaybills, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvCities, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rcCitiesCorrection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpCities.ResumeLayout(False)
        Me.tlpCities.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcCitiesCorrection As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpCitiesCorrection As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgEditingTools As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiOk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlpCities As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdCities As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvCities As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCountryCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colInvalidCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colValidCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkbAddToDirectory As System.Windows.Forms.CheckBox
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents grdvWaybills As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colWaybillNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSentby As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRecipientName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRecipientContact As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRecipientCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRecipientCountry As DevExpress.XtraGrid.Columns.GridColumn
End Class
