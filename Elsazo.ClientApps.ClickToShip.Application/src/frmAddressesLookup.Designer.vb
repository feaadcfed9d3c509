<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressesLookup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddressesLookup))
        Me.rcAddressesLookup = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOK = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClear = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAddressesLookup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSearch = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpAddressesLookup = New System.Windows.Forms.TableLayoutPanel()
        Me.gcResults = New DevExpress.XtraEditors.GroupControl()
        Me.grdResults = New DevExpress.XtraGrid.GridControl()
        Me.grdvResults = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCityName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colStateName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPostCodeDisplay = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSearchCriteria = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblPCMask = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.cmbCountries = New System.Windows.Forms.ComboBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.ValidationProvider1 = New ValidationProvider()
        CType(Me.rcAddressesLookup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpAddressesLookup.SuspendLayout()
        CType(Me.gcResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcResults.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSearchCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSearchCriteria.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcAddressesLookup
        '
        resources.ApplyResources(Me.rcAddressesLookup, "rcAddressesLookup")
        Me.rcAddressesLookup.ApplicationIcon = My.Resources.Resources.address_book_backup_32
        '
        '
        '
        Me.rcAddressesLookup.ExpandCollapseItem.Id = 0
        Me.rcAddressesLookup.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcAddressesLookup.ExpandCollapseItem, Me.bbiOK, Me.bbiCancel, Me.bbiSearch, Me.bbiClear})
        Me.rcAddressesLookup.MaxItemId = 4
        Me.rcAddressesLookup.Name = "rcAddressesLookup"
        Me.rcAddressesLookup.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcAddressesLookup.ShowToolbarCustomizeItem = False
        Me.rcAddressesLookup.StatusBar = Me.RibbonStatusBar
        Me.rcAddressesLookup.Toolbar.ShowCustomizeItem = False
        '
        'bbiOK
        '
        resources.ApplyResources(Me.bbiOK, "bbiOK")
        Me.bbiOK.Id = 0
        Me.bbiOK.LargeGlyph = My.Resources.Resources.Ok_Red
        Me.bbiOK.Name = "bbiOK"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'bbiSearch
        '
        resources.ApplyResources(Me.bbiSearch, "bbiSearch")
        Me.bbiSearch.Id = 2
        Me.bbiSearch.LargeGlyph = My.Resources.Resources.search_32
        Me.bbiSearch.Name = "bbiSearch"
        '
        'bbiClear
        '
        resources.ApplyResources(Me.bbiClear, "bbiClear")
        Me.bbiClear.Id = 3
        Me.bbiClear.LargeGlyph = My.Resources.Resources.search_clear_32
        Me.bbiClear.Name = "bbiClear"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAddressesLookup, Me.rpgSearch})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgAddressesLookup
        '
        Me.rpgAddressesLookup.ItemLinks.Add(Me.bbiOK)
        Me.rpgAddressesLookup.ItemLinks.Add(Me.bbiCancel)
        Me.rpgAddressesLookup.Name = "rpgAddressesLookup"
        Me.rpgAddressesLookup.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgAddressesLookup, "rpgAddressesLookup")
        '
        'rpgSearch
        '
        Me.rpgSearch.ItemLinks.Add(Me.bbiSearch)
        Me.rpgSearch.ItemLinks.Add(Me.bbiClear)
        Me.rpgSearch.Name = "rpgSearch"
        Me.rpgSearch.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgSearch, "rpgSearch")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcAddressesLookup
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpAddressesLookup)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpAddressesLookup
        '
        resources.ApplyResources(Me.tlpAddressesLookup, "tlpAddressesLookup")
        Me.tlpAddressesLookup.Controls.Add(Me.gcResults, 0, 1)
        Me.tlpAddressesLookup.Controls.Add(Me.gcSearchCriteria, 0, 0)
        Me.tlpAddressesLookup.Name = "tlpAddressesLookup"
        '
        'gcResults
        '
        Me.gcResults.Controls.Add(Me.grdResults)
        resources.ApplyResources(Me.gcResults, "gcResults")
        Me.gcResults.Name = "gcResults"
        '
        'grdResults
        '
        resources.ApplyResources(Me.grdResults, "grdResults")
        '
        '
        '
        Me.grdResults.EmbeddedNavigator.Margin = CType(resources.GetObject("grdResults.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdResults.MainView = Me.grdvResults
        Me.grdResults.Name = "grdResults"
        Me.grdResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvResults})
        '
        'grdvResults
        '
        Me.grdvResults.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCityName, Me.colStateName, Me.colPostCodeDisplay})
        Me.grdvResults.GridControl = Me.grdResults
        Me.grdvResults.Name = "grdvResults"
        Me.grdvResults.OptionsBehavior.Editable = False
        Me.grdvResults.OptionsBehavior.ReadOnly = True
        Me.grdvResults.OptionsCustomization.AllowColumnMoving = False
        Me.grdvResults.OptionsCustomization.AllowColumnResizing = False
        Me.grdvResults.OptionsCustomization.AllowFilter = False
        Me.grdvResults.OptionsCustomization.AllowGroup = False
        Me.grdvResults.OptionsCustomization.AllowQuickHideColumns = False
        Me.grdvResults.OptionsCustomization.AllowSort = False
        Me.grdvResults.OptionsView.ShowGroupPanel = False
        '
        'colCityName
        '
        Me.colCityName.FieldName = "CityName"
        Me.colCityName.Name = "colCityName"
        resources.ApplyResources(Me.colCityName, "colCityName")
        '
        'colStateName
        '
        Me.colStateName.FieldName = "StateName"
        Me.colStateName.Name = "colStateName"
        resources.ApplyResources(Me.colStateName, "colStateName")
        '
        'colPostCodeDisplay
        '
        resources.ApplyResources(Me.colPostCodeDisplay, "colPostCodeDisplay")
        Me.colPostCodeDisplay.FieldName = "PostCodeFinal"
        Me.colPostCodeDisplay.Name = "colPostCodeDisplay"
        '
        'gcSearchCriteria
        '
        Me.gcSearchCriteria.Controls.Add(Me.tlpFields)
        resources.ApplyResources(Me.gcSearchCriteria, "gcSearchCriteria")
        Me.gcSearchCriteria.Name = "gcSearchCriteria"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.lblCountry, 0, 0)
        Me.tlpFields.Controls.Add(Me.lblFormat, 1, 4)
        Me.tlpFields.Controls.Add(Me.lblCity, 0, 1)
        Me.tlpFields.Controls.Add(Me.lblPCMask, 1, 3)
        Me.tlpFields.Controls.Add(Me.lblState, 0, 2)
        Me.tlpFields.Controls.Add(Me.txtState, 1, 2)
        Me.tlpFields.Controls.Add(Me.cmbCountries, 1, 0)
        Me.tlpFields.Controls.Add(Me.txtCity, 1, 1)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        '
        'lblFormat
        '
        Me.tlpFields.SetColumnSpan(Me.lblFormat, 2)
        resources.ApplyResources(Me.lblFormat, "lblFormat")
        Me.lblFormat.Name = "lblFormat"
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        '
        'lblPCMask
        '
        Me.tlpFields.SetColumnSpan(Me.lblPCMask, 2)
        resources.ApplyResources(Me.lblPCMask, "lblPCMask")
        Me.lblPCMask.Name = "lblPCMask"
        '
        'lblState
        '
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.Name = "lblState"
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Name = "txtState"
        '
        'cmbCountries
        '
        Me.cmbCountries.DisplayMember = "Country_Name"
        resources.ApplyResources(Me.cmbCountries, "cmbCountries")
        Me.cmbCountries.FormattingEnabled = True
        Me.cmbCountries.Name = "cmbCountries"
        Me.cmbCountries.Tag = "1"
        Me.cmbCountries.ValueMember = "Id"
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Name = "txtCity"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmAddressesLookup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcAddressesLookup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddressesLookup"
        Me.Ribbon = Me.rcAddressesLookup
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcAddressesLookup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpAddressesLookup.ResumeLayout(False)
        CType(Me.gcResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcResults.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSearchCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSearchCriteria.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcAddressesLookup As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAddressesLookup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgSearch As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents tlpAddressesLookup As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcSearchCriteria As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents cmbCountries As System.Windows.Forms.ComboBox
    Public WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents lblPCMask As System.Windows.Forms.Label
    Friend WithEvents gcResults As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grdResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCityName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colStateName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPostCodeDisplay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel

End Class
