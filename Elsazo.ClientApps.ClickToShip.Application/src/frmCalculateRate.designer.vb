<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalculateRate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalculateRate))
        Me.rcCalculateRate = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOK = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSaveAsQuotation = New DevExpress.XtraBars.BarButtonItem()
        Me.biiSaveAsQuotationPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.lnkSavedQuotation = New DevExpress.XtraBars.BarLinkContainerItem()
        Me.rpCalculateRate = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgCalculateRate = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgQuotations = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.tlpScreen = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.grdRates = New DevExpress.XtraGrid.GridControl()
        Me.grdvRates = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colProduct = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPieces = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrossWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVolumetricWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeableWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlpOriginDestination = New System.Windows.Forms.TableLayoutPanel()
        Me.gcOrigin = New DevExpress.XtraEditors.GroupControl()
        Me.tlpOrigin = New System.Windows.Forms.TableLayoutPanel()
        Me.txtOriginCountry = New System.Windows.Forms.TextBox()
        Me.lblOriginState = New System.Windows.Forms.Label()
        Me.lblOriginZipCode = New System.Windows.Forms.Label()
        Me.lblOriginCity = New System.Windows.Forms.Label()
        Me.lblOriginCountry = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.cmbAccounts = New System.Windows.Forms.ComboBox()
        Me.txtOriginState = New System.Windows.Forms.TextBox()
        Me.txtOriginZipCode = New System.Windows.Forms.TextBox()
        Me.txtOriginCity = New System.Windows.Forms.TextBox()
        Me.gcDestination = New DevExpress.XtraEditors.GroupControl()
        Me.tlpDestination = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDestinationState = New System.Windows.Forms.Label()
        Me.lblDestinationZipCode = New System.Windows.Forms.Label()
        Me.txtDestinationZipCode = New System.Windows.Forms.TextBox()
        Me.cmbDestinationCountries = New System.Windows.Forms.ComboBox()
        Me.llDestinationCity = New System.Windows.Forms.LinkLabel()
        Me.lblDestinationCountry = New System.Windows.Forms.Label()
        Me.txtDestinationCity = New System.Windows.Forms.TextBox()
        Me.txtDestinationState = New System.Windows.Forms.TextBox()
        Me.tlpWeightOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpWeight = New System.Windows.Forms.TableLayoutPanel()
        Me.rbWeight = New System.Windows.Forms.RadioButton()
        Me.cmbWeightUnits = New System.Windows.Forms.ComboBox()
        Me.nudWeight = New System.Windows.Forms.NumericUpDown()
        Me.tlpPieces = New System.Windows.Forms.TableLayoutPanel()
        Me.rbPieces = New System.Windows.Forms.RadioButton()
        Me.btnItems = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpProductsServicesAmounts = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpInsuranceAmount = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbInsuranceCurrency = New System.Windows.Forms.ComboBox()
        Me.txtInsuranceAmount = New System.Windows.Forms.TextBox()
        Me.lblInsuranceAmount = New System.Windows.Forms.Label()
        Me.lblAmountsNote = New System.Windows.Forms.Label()
        Me.tlpCODAmount = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbCODCurrency = New System.Windows.Forms.ComboBox()
        Me.txtCODAmount = New System.Windows.Forms.TextBox()
        Me.lblCODAmount = New System.Windows.Forms.Label()
        Me.tlpServices = New System.Windows.Forms.TableLayoutPanel()
        Me.lblServicesNote = New System.Windows.Forms.Label()
        Me.clbServices = New System.Windows.Forms.CheckedListBox()
        Me.chkbSelectAllServices = New System.Windows.Forms.CheckBox()
        Me.tlpProducts = New System.Windows.Forms.TableLayoutPanel()
        Me.lblProductTypesNote = New System.Windows.Forms.Label()
        Me.clbProducts = New System.Windows.Forms.CheckedListBox()
        Me.chkbSelectAllProductTypes = New System.Windows.Forms.CheckBox()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcCalculateRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.tlpScreen.SuspendLayout()
        Me.tlpGrid.SuspendLayout()
        CType(Me.grdRates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvRates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpOriginDestination.SuspendLayout()
        CType(Me.gcOrigin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcOrigin.SuspendLayout()
        Me.tlpOrigin.SuspendLayout()
        CType(Me.gcDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDestination.SuspendLayout()
        Me.tlpDestination.SuspendLayout()
        Me.tlpWeightOptions.SuspendLayout()
        Me.tlpWeight.SuspendLayout()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpPieces.SuspendLayout()
        Me.tlpProductsServicesAmounts.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpInsuranceAmount.SuspendLayout()
        Me.tlpCODAmount.SuspendLayout()
        Me.tlpServices.SuspendLayout()
        Me.tlpProducts.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcCalculateRate
        '
        resources.ApplyResources(Me.rcCalculateRate, "rcCalculateRate")
        Me.rcCalculateRate.ApplicationIcon = My.Resources.Resources.calculate_rates_32
        Me.rcCalculateRate.ExpandCollapseItem.Id = 0
        Me.rcCalculateRate.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcCalculateRate.ExpandCollapseItem, Me.bbiOK, Me.bbiCancel, Me.bbiSaveAsQuotation, Me.biiSaveAsQuotationPrint, Me.lnkSavedQuotation})
        Me.rcCalculateRate.MaxItemId = 6
        Me.rcCalculateRate.Name = "rcCalculateRate"
        Me.rcCalculateRate.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpCalculateRate})
        Me.rcCalculateRate.ShowToolbarCustomizeItem = False
        Me.rcCalculateRate.StatusBar = Me.RibbonStatusBar
        Me.rcCalculateRate.Toolbar.ShowCustomizeItem = False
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
        'bbiSaveAsQuotation
        '
        resources.ApplyResources(Me.bbiSaveAsQuotation, "bbiSaveAsQuotation")
        Me.bbiSaveAsQuotation.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.bbiSaveAsQuotation.Id = 2
        Me.bbiSaveAsQuotation.LargeGlyph = My.Resources.Resources.save_32
        Me.bbiSaveAsQuotation.Name = "bbiSaveAsQuotation"
        '
        'biiSaveAsQuotationPrint
        '
        resources.ApplyResources(Me.biiSaveAsQuotationPrint, "biiSaveAsQuotationPrint")
        Me.biiSaveAsQuotationPrint.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.biiSaveAsQuotationPrint.Id = 3
        Me.biiSaveAsQuotationPrint.LargeGlyph = My.Resources.Resources.print_and_preview_label_32
        Me.biiSaveAsQuotationPrint.Name = "biiSaveAsQuotationPrint"
        '
        'lnkSavedQuotation
        '
        Me.lnkSavedQuotation.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.lnkSavedQuotation.Id = 5
        Me.lnkSavedQuotation.Name = "lnkSavedQuotation"
        '
        'rpCalculateRate
        '
        Me.rpCalculateRate.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgCalculateRate, Me.rpgQuotations})
        Me.rpCalculateRate.Name = "rpCalculateRate"
        resources.ApplyResources(Me.rpCalculateRate, "rpCalculateRate")
        '
        'rpgCalculateRate
        '
        Me.rpgCalculateRate.ItemLinks.Add(Me.bbiOK)
        Me.rpgCalculateRate.ItemLinks.Add(Me.bbiCancel)
        Me.rpgCalculateRate.Name = "rpgCalculateRate"
        Me.rpgCalculateRate.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgCalculateRate, "rpgCalculateRate")
        '
        'rpgQuotations
        '
        Me.rpgQuotations.ItemLinks.Add(Me.bbiSaveAsQuotation)
        Me.rpgQuotations.ItemLinks.Add(Me.biiSaveAsQuotationPrint)
        Me.rpgQuotations.Name = "rpgQuotations"
        Me.rpgQuotations.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgQuotations, "rpgQuotations")
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.lnkSavedQuotation)
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcCalculateRate
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.GroupControl1)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.tlpScreen)
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Name = "GroupControl1"
        '
        'tlpScreen
        '
        resources.ApplyResources(Me.tlpScreen, "tlpScreen")
        Me.tlpScreen.Controls.Add(Me.tlpGrid, 0, 3)
        Me.tlpScreen.Controls.Add(Me.tlpOriginDestination, 0, 0)
        Me.tlpScreen.Controls.Add(Me.tlpWeightOptions, 0, 2)
        Me.tlpScreen.Controls.Add(Me.tlpProductsServicesAmounts, 0, 1)
        Me.tlpScreen.Name = "tlpScreen"
        '
        'tlpGrid
        '
        resources.ApplyResources(Me.tlpGrid, "tlpGrid")
        Me.tlpGrid.Controls.Add(Me.grdRates, 0, 1)
        Me.tlpGrid.Controls.Add(Me.Label1, 0, 0)
        Me.tlpGrid.Name = "tlpGrid"
        '
        'grdRates
        '
        resources.ApplyResources(Me.grdRates, "grdRates")
        Me.grdRates.EmbeddedNavigator.Margin = CType(resources.GetObject("grdRates.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdRates.MainView = Me.grdvRates
        Me.grdRates.Name = "grdRates"
        Me.grdRates.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grdRates.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvRates, Me.GridView2})
        '
        'grdvRates
        '
        Me.grdvRates.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colProduct, Me.colPieces, Me.colGrossWeight, Me.colVolumetricWeight, Me.colChargeableWeight, Me.colRate})
        Me.grdvRates.GridControl = Me.grdRates
        Me.grdvRates.Name = "grdvRates"
        Me.grdvRates.OptionsCustomization.AllowColumnMoving = False
        Me.grdvRates.OptionsCustomization.AllowFilter = False
        Me.grdvRates.OptionsCustomization.AllowGroup = False
        Me.grdvRates.OptionsFilter.AllowFilterEditor = False
        Me.grdvRates.OptionsSelection.CheckBoxSelectorColumnWidth = 50
        Me.grdvRates.OptionsSelection.MultiSelect = True
        Me.grdvRates.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvRates.OptionsView.ShowGroupPanel = False
        resources.ApplyResources(Me.grdvRates, "grdvRates")
        '
        'colProduct
        '
        resources.ApplyResources(Me.colProduct, "colProduct")
        Me.colProduct.FieldName = "CodeDescription"
        Me.colProduct.Name = "colProduct"
        Me.colProduct.OptionsColumn.AllowEdit = False
        '
        'colPieces
        '
        resources.ApplyResources(Me.colPieces, "colPieces")
        Me.colPieces.FieldName = "Pieces"
        Me.colPieces.Name = "colPieces"
        Me.colPieces.OptionsColumn.AllowEdit = False
        '
        'colGrossWeight
        '
        resources.ApplyResources(Me.colGrossWeight, "colGrossWeight")
        Me.colGrossWeight.FieldName = "GrossWeight"
        Me.colGrossWeight.Name = "colGrossWeight"
        Me.colGrossWeight.OptionsColumn.AllowEdit = False
        '
        'colVolumetricWeight
        '
        resources.ApplyResources(Me.colVolumetricWeight, "colVolumetricWeight")
        Me.colVolumetricWeight.FieldName = "VolumetricWeight"
        Me.colVolumetricWeight.Name = "colVolumetricWeight"
        Me.colVolumetricWeight.OptionsColumn.AllowEdit = False
        '
        'colChargeableWeight
        '
        resources.ApplyResources(Me.colChargeableWeight, "colChargeableWeight")
        Me.colChargeableWeight.FieldName = "ChargeableWeight"
        Me.colChargeableWeight.Name = "colChargeableWeight"
        Me.colChargeableWeight.OptionsColumn.AllowEdit = False
        '
        'colRate
        '
        resources.ApplyResources(Me.colRate, "colRate")
        Me.colRate.FieldName = "Rate"
        Me.colRate.Name = "colRate"
        Me.colRate.OptionsColumn.AllowEdit = False
        '
        'RepositoryItemCheckEdit1
        '
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grdRates
        Me.GridView2.Name = "GridView2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'tlpOriginDestination
        '
        resources.ApplyResources(Me.tlpOriginDestination, "tlpOriginDestination")
        Me.tlpOriginDestination.Controls.Add(Me.gcOrigin, 0, 0)
        Me.tlpOriginDestination.Controls.Add(Me.gcDestination, 1, 0)
        Me.tlpOriginDestination.Name = "tlpOriginDestination"
        '
        'gcOrigin
        '
        Me.gcOrigin.AppearanceCaption.Font = CType(resources.GetObject("gcOrigin.AppearanceCaption.Font"), System.Drawing.Font)
        Me.gcOrigin.AppearanceCaption.Options.UseFont = True
        Me.gcOrigin.Controls.Add(Me.tlpOrigin)
        resources.ApplyResources(Me.gcOrigin, "gcOrigin")
        Me.gcOrigin.Name = "gcOrigin"
        '
        'tlpOrigin
        '
        resources.ApplyResources(Me.tlpOrigin, "tlpOrigin")
        Me.tlpOrigin.Controls.Add(Me.txtOriginCountry, 1, 1)
        Me.tlpOrigin.Controls.Add(Me.lblOriginState, 0, 4)
        Me.tlpOrigin.Controls.Add(Me.lblOriginZipCode, 0, 3)
        Me.tlpOrigin.Controls.Add(Me.lblOriginCity, 0, 2)
        Me.tlpOrigin.Controls.Add(Me.lblOriginCountry, 0, 1)
        Me.tlpOrigin.Controls.Add(Me.lblAccount, 0, 0)
        Me.tlpOrigin.Controls.Add(Me.cmbAccounts, 1, 0)
        Me.tlpOrigin.Controls.Add(Me.txtOriginState, 1, 4)
        Me.tlpOrigin.Controls.Add(Me.txtOriginZipCode, 1, 3)
        Me.tlpOrigin.Controls.Add(Me.txtOriginCity, 1, 2)
        Me.tlpOrigin.Name = "tlpOrigin"
        '
        'txtOriginCountry
        '
        Me.txtOriginCountry.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginCountry, "txtOriginCountry")
        Me.txtOriginCountry.Name = "txtOriginCountry"
        '
        'lblOriginState
        '
        resources.ApplyResources(Me.lblOriginState, "lblOriginState")
        Me.lblOriginState.Name = "lblOriginState"
        '
        'lblOriginZipCode
        '
        resources.ApplyResources(Me.lblOriginZipCode, "lblOriginZipCode")
        Me.lblOriginZipCode.Name = "lblOriginZipCode"
        '
        'lblOriginCity
        '
        resources.ApplyResources(Me.lblOriginCity, "lblOriginCity")
        Me.lblOriginCity.Name = "lblOriginCity"
        '
        'lblOriginCountry
        '
        resources.ApplyResources(Me.lblOriginCountry, "lblOriginCountry")
        Me.lblOriginCountry.Name = "lblOriginCountry"
        '
        'lblAccount
        '
        resources.ApplyResources(Me.lblAccount, "lblAccount")
        Me.lblAccount.Name = "lblAccount"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbAccounts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAccounts.BackColor = System.Drawing.Color.White
        Me.cmbAccounts.DisplayMember = "Number"
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.FormattingEnabled = True
        resources.ApplyResources(Me.cmbAccounts, "cmbAccounts")
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Tag = "1"
        Me.cmbAccounts.ValueMember = "Number"
        '
        'txtOriginState
        '
        Me.txtOriginState.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginState, "txtOriginState")
        Me.txtOriginState.Name = "txtOriginState"
        '
        'txtOriginZipCode
        '
        Me.txtOriginZipCode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginZipCode, "txtOriginZipCode")
        Me.txtOriginZipCode.Name = "txtOriginZipCode"
        '
        'txtOriginCity
        '
        Me.txtOriginCity.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginCity, "txtOriginCity")
        Me.txtOriginCity.Name = "txtOriginCity"
        '
        'gcDestination
        '
        Me.gcDestination.AppearanceCaption.Font = CType(resources.GetObject("gcDestination.AppearanceCaption.Font"), System.Drawing.Font)
        Me.gcDestination.AppearanceCaption.Options.UseFont = True
        Me.gcDestination.Controls.Add(Me.tlpDestination)
        resources.ApplyResources(Me.gcDestination, "gcDestination")
        Me.gcDestination.Name = "gcDestination"
        '
        'tlpDestination
        '
        resources.ApplyResources(Me.tlpDestination, "tlpDestination")
        Me.tlpDestination.Controls.Add(Me.lblDestinationState, 0, 4)
        Me.tlpDestination.Controls.Add(Me.lblDestinationZipCode, 0, 3)
        Me.tlpDestination.Controls.Add(Me.txtDestinationZipCode, 1, 3)
        Me.tlpDestination.Controls.Add(Me.cmbDestinationCountries, 1, 1)
        Me.tlpDestination.Controls.Add(Me.llDestinationCity, 0, 2)
        Me.tlpDestination.Controls.Add(Me.lblDestinationCountry, 0, 1)
        Me.tlpDestination.Controls.Add(Me.txtDestinationCity, 1, 2)
        Me.tlpDestination.Controls.Add(Me.txtDestinationState, 1, 4)
        Me.tlpDestination.Name = "tlpDestination"
        '
        'lblDestinationState
        '
        resources.ApplyResources(Me.lblDestinationState, "lblDestinationState")
        Me.lblDestinationState.Name = "lblDestinationState"
        '
        'lblDestinationZipCode
        '
        resources.ApplyResources(Me.lblDestinationZipCode, "lblDestinationZipCode")
        Me.lblDestinationZipCode.Name = "lblDestinationZipCode"
        '
        'txtDestinationZipCode
        '
        Me.txtDestinationZipCode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDestinationZipCode, "txtDestinationZipCode")
        Me.txtDestinationZipCode.Name = "txtDestinationZipCode"
        '
        'cmbDestinationCountries
        '
        Me.cmbDestinationCountries.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbDestinationCountries.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDestinationCountries.BackColor = System.Drawing.Color.White
        Me.cmbDestinationCountries.DisplayMember = "Id"
        Me.cmbDestinationCountries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDestinationCountries.FormattingEnabled = True
        resources.ApplyResources(Me.cmbDestinationCountries, "cmbDestinationCountries")
        Me.cmbDestinationCountries.Name = "cmbDestinationCountries"
        Me.cmbDestinationCountries.Tag = "1"
        Me.cmbDestinationCountries.ValueMember = "Id"
        '
        'llDestinationCity
        '
        resources.ApplyResources(Me.llDestinationCity, "llDestinationCity")
        Me.llDestinationCity.Name = "llDestinationCity"
        Me.llDestinationCity.TabStop = True
        '
        'lblDestinationCountry
        '
        resources.ApplyResources(Me.lblDestinationCountry, "lblDestinationCountry")
        Me.lblDestinationCountry.Name = "lblDestinationCountry"
        '
        'txtDestinationCity
        '
        Me.txtDestinationCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDestinationCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtDestinationCity, "txtDestinationCity")
        Me.txtDestinationCity.Name = "txtDestinationCity"
        Me.txtDestinationCity.Tag = "1"
        '
        'txtDestinationState
        '
        Me.txtDestinationState.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDestinationState, "txtDestinationState")
        Me.txtDestinationState.Name = "txtDestinationState"
        '
        'tlpWeightOptions
        '
        resources.ApplyResources(Me.tlpWeightOptions, "tlpWeightOptions")
        Me.tlpWeightOptions.Controls.Add(Me.tlpWeight, 0, 0)
        Me.tlpWeightOptions.Controls.Add(Me.tlpPieces, 1, 0)
        Me.tlpWeightOptions.Name = "tlpWeightOptions"
        '
        'tlpWeight
        '
        resources.ApplyResources(Me.tlpWeight, "tlpWeight")
        Me.tlpWeight.Controls.Add(Me.rbWeight, 0, 0)
        Me.tlpWeight.Controls.Add(Me.cmbWeightUnits, 2, 0)
        Me.tlpWeight.Controls.Add(Me.nudWeight, 1, 0)
        Me.tlpWeight.Name = "tlpWeight"
        '
        'rbWeight
        '
        resources.ApplyResources(Me.rbWeight, "rbWeight")
        Me.rbWeight.Name = "rbWeight"
        Me.rbWeight.TabStop = True
        Me.rbWeight.UseVisualStyleBackColor = True
        '
        'cmbWeightUnits
        '
        Me.cmbWeightUnits.BackColor = System.Drawing.Color.White
        Me.cmbWeightUnits.DisplayMember = "UnitName"
        resources.ApplyResources(Me.cmbWeightUnits, "cmbWeightUnits")
        Me.cmbWeightUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeightUnits.FormattingEnabled = True
        Me.cmbWeightUnits.Name = "cmbWeightUnits"
        Me.cmbWeightUnits.Tag = "1"
        Me.cmbWeightUnits.ValueMember = "UnitName"
        '
        'nudWeight
        '
        Me.nudWeight.DecimalPlaces = 3
        resources.ApplyResources(Me.nudWeight, "nudWeight")
        Me.nudWeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudWeight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudWeight.Name = "nudWeight"
        Me.nudWeight.Tag = "1"
        '
        'tlpPieces
        '
        resources.ApplyResources(Me.tlpPieces, "tlpPieces")
        Me.tlpPieces.Controls.Add(Me.rbPieces, 0, 0)
        Me.tlpPieces.Controls.Add(Me.btnItems, 1, 0)
        Me.tlpPieces.Name = "tlpPieces"
        '
        'rbPieces
        '
        resources.ApplyResources(Me.rbPieces, "rbPieces")
        Me.rbPieces.Name = "rbPieces"
        Me.rbPieces.TabStop = True
        Me.rbPieces.UseVisualStyleBackColor = True
        '
        'btnItems
        '
        resources.ApplyResources(Me.btnItems, "btnItems")
        Me.btnItems.Name = "btnItems"
        '
        'tlpProductsServicesAmounts
        '
        resources.ApplyResources(Me.tlpProductsServicesAmounts, "tlpProductsServicesAmounts")
        Me.tlpProductsServicesAmounts.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.tlpProductsServicesAmounts.Controls.Add(Me.tlpServices, 0, 0)
        Me.tlpProductsServicesAmounts.Controls.Add(Me.tlpProducts, 0, 0)
        Me.tlpProductsServicesAmounts.Name = "tlpProductsServicesAmounts"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.tlpInsuranceAmount, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAmountsNote, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tlpCODAmount, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'tlpInsuranceAmount
        '
        resources.ApplyResources(Me.tlpInsuranceAmount, "tlpInsuranceAmount")
        Me.tlpInsuranceAmount.Controls.Add(Me.cmbInsuranceCurrency, 0, 0)
        Me.tlpInsuranceAmount.Controls.Add(Me.txtInsuranceAmount, 0, 0)
        Me.tlpInsuranceAmount.Controls.Add(Me.lblInsuranceAmount, 0, 0)
        Me.tlpInsuranceAmount.Name = "tlpInsuranceAmount"
        '
        'cmbInsuranceCurrency
        '
        Me.cmbInsuranceCurrency.DisplayMember = "Id"
        Me.cmbInsuranceCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInsuranceCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.cmbInsuranceCurrency, "cmbInsuranceCurrency")
        Me.cmbInsuranceCurrency.Name = "cmbInsuranceCurrency"
        Me.cmbInsuranceCurrency.ValueMember = "Id"
        '
        'txtInsuranceAmount
        '
        Me.txtInsuranceAmount.AcceptsReturn = True
        Me.txtInsuranceAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtInsuranceAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtInsuranceAmount, "txtInsuranceAmount")
        Me.txtInsuranceAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInsuranceAmount.Name = "txtInsuranceAmount"
        '
        'lblInsuranceAmount
        '
        resources.ApplyResources(Me.lblInsuranceAmount, "lblInsuranceAmount")
        Me.lblInsuranceAmount.Name = "lblInsuranceAmount"
        '
        'lblAmountsNote
        '
        resources.ApplyResources(Me.lblAmountsNote, "lblAmountsNote")
        Me.lblAmountsNote.Name = "lblAmountsNote"
        '
        'tlpCODAmount
        '
        resources.ApplyResources(Me.tlpCODAmount, "tlpCODAmount")
        Me.tlpCODAmount.Controls.Add(Me.cmbCODCurrency, 2, 0)
        Me.tlpCODAmount.Controls.Add(Me.txtCODAmount, 1, 0)
        Me.tlpCODAmount.Controls.Add(Me.lblCODAmount, 0, 0)
        Me.tlpCODAmount.Name = "tlpCODAmount"
        '
        'cmbCODCurrency
        '
        Me.cmbCODCurrency.DisplayMember = "Id"
        Me.cmbCODCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCODCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.cmbCODCurrency, "cmbCODCurrency")
        Me.cmbCODCurrency.Name = "cmbCODCurrency"
        Me.cmbCODCurrency.ValueMember = "Id"
        '
        'txtCODAmount
        '
        Me.txtCODAmount.AcceptsReturn = True
        Me.txtCODAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCODAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCODAmount, "txtCODAmount")
        Me.txtCODAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCODAmount.Name = "txtCODAmount"
        '
        'lblCODAmount
        '
        resources.ApplyResources(Me.lblCODAmount, "lblCODAmount")
        Me.lblCODAmount.Name = "lblCODAmount"
        '
        'tlpServices
        '
        resources.ApplyResources(Me.tlpServices, "tlpServices")
        Me.tlpServices.Controls.Add(Me.lblServicesNote, 0, 0)
        Me.tlpServices.Controls.Add(Me.clbServices, 0, 2)
        Me.tlpServices.Controls.Add(Me.chkbSelectAllServices, 0, 1)
        Me.tlpServices.Name = "tlpServices"
        '
        'lblServicesNote
        '
        resources.ApplyResources(Me.lblServicesNote, "lblServicesNote")
        Me.lblServicesNote.Name = "lblServicesNote"
        '
        'clbServices
        '
        Me.clbServices.CheckOnClick = True
        resources.ApplyResources(Me.clbServices, "clbServices")
        Me.clbServices.FormattingEnabled = True
        Me.clbServices.Name = "clbServices"
        '
        'chkbSelectAllServices
        '
        resources.ApplyResources(Me.chkbSelectAllServices, "chkbSelectAllServices")
        Me.chkbSelectAllServices.Name = "chkbSelectAllServices"
        Me.chkbSelectAllServices.UseVisualStyleBackColor = True
        '
        'tlpProducts
        '
        resources.ApplyResources(Me.tlpProducts, "tlpProducts")
        Me.tlpProducts.Controls.Add(Me.lblProductTypesNote, 0, 0)
        Me.tlpProducts.Controls.Add(Me.clbProducts, 0, 2)
        Me.tlpProducts.Controls.Add(Me.chkbSelectAllProductTypes, 0, 1)
        Me.tlpProducts.Name = "tlpProducts"
        '
        'lblProductTypesNote
        '
        resources.ApplyResources(Me.lblProductTypesNote, "lblProductTypesNote")
        Me.lblProductTypesNote.Name = "lblProductTypesNote"
        '
        'clbProducts
        '
        Me.clbProducts.CheckOnClick = True
        resources.ApplyResources(Me.clbProducts, "clbProducts")
        Me.clbProducts.FormattingEnabled = True
        Me.clbProducts.Name = "clbProducts"
        '
        'chkbSelectAllProductTypes
        '
        resources.ApplyResources(Me.chkbSelectAllProductTypes, "chkbSelectAllProductTypes")
        Me.chkbSelectAllProductTypes.Name = "chkbSelectAllProductTypes"
        Me.chkbSelectAllProductTypes.UseVisualStyleBackColor = True
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmCalculateRate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcCalculateRate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalculateRate"
        Me.Ribbon = Me.rcCalculateRate
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcCalculateRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.tlpScreen.ResumeLayout(False)
        Me.tlpGrid.ResumeLayout(False)
        Me.tlpGrid.PerformLayout()
        CType(Me.grdRates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvRates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpOriginDestination.ResumeLayout(False)
        CType(Me.gcOrigin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcOrigin.ResumeLayout(False)
        Me.tlpOrigin.ResumeLayout(False)
        Me.tlpOrigin.PerformLayout()
        CType(Me.gcDestination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDestination.ResumeLayout(False)
        Me.tlpDestination.ResumeLayout(False)
        Me.tlpDestination.PerformLayout()
        Me.tlpWeightOptions.ResumeLayout(False)
        Me.tlpWeight.ResumeLayout(False)
        Me.tlpWeight.PerformLayout()
        CType(Me.nudWeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpPieces.ResumeLayout(False)
        Me.tlpPieces.PerformLayout()
        Me.tlpProductsServicesAmounts.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpInsuranceAmount.ResumeLayout(False)
        Me.tlpInsuranceAmount.PerformLayout()
        Me.tlpCODAmount.ResumeLayout(False)
        Me.tlpCODAmount.PerformLayout()
        Me.tlpServices.ResumeLayout(False)
        Me.tlpServices.PerformLayout()
        Me.tlpProducts.ResumeLayout(False)
        Me.tlpProducts.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcCalculateRate As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpCalculateRate As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgCalculateRate As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiOK As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmbDestinationCountries As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents txtOriginCity As System.Windows.Forms.TextBox
    Friend WithEvents txtOriginZipCode As System.Windows.Forms.TextBox
    Friend WithEvents txtOriginState As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinationZipCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinationState As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinationCity As System.Windows.Forms.TextBox
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents txtOriginCountry As System.Windows.Forms.TextBox
    Friend WithEvents gcOrigin As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpOrigin As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOriginState As System.Windows.Forms.Label
    Friend WithEvents lblOriginZipCode As System.Windows.Forms.Label
    Friend WithEvents lblOriginCity As System.Windows.Forms.Label
    Friend WithEvents lblOriginCountry As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents gcDestination As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpDestination As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDestinationState As System.Windows.Forms.Label
    Friend WithEvents lblDestinationZipCode As System.Windows.Forms.Label
    Friend WithEvents llDestinationCity As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDestinationCountry As System.Windows.Forms.Label
    Friend WithEvents tlpGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdRates As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvRates As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colProduct As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colPieces As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrossWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVolumetricWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChargeableWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmbWeightUnits As System.Windows.Forms.ComboBox
    Friend WithEvents nudWeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents tlpScreen As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpOriginDestination As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpWeightOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbWeight As System.Windows.Forms.RadioButton
    Friend WithEvents rbPieces As System.Windows.Forms.RadioButton
    Friend WithEvents tlpWeight As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPieces As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnItems As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bbiSaveAsQuotation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlpProductsServicesAmounts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpProducts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblProductTypesNote As System.Windows.Forms.Label
    Friend WithEvents clbProducts As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkbSelectAllProductTypes As System.Windows.Forms.CheckBox
    Friend WithEvents tlpServices As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblServicesNote As System.Windows.Forms.Label
    Friend WithEvents clbServices As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkbSelectAllServices As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAmountsNote As System.Windows.Forms.Label
    Friend WithEvents tlpCODAmount As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpInsuranceAmount As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblInsuranceAmount As System.Windows.Forms.Label
    Friend WithEvents lblCODAmount As System.Windows.Forms.Label
    Public WithEvents txtInsuranceAmount As System.Windows.Forms.TextBox
    Public WithEvents txtCODAmount As System.Windows.Forms.TextBox
    Friend WithEvents cmbInsuranceCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCODCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents biiSaveAsQuotationPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgQuotations As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents lnkSavedQuotation As DevExpress.XtraBars.BarLinkContainerItem
End Class
