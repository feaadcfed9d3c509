Partial Class BaseImportForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required for the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseImportForm))
        Me.wzImport = New DevExpress.XtraWizard.WizardControl()
        Me.wpWelcome = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.lblWelcomeNote = New System.Windows.Forms.Label()
        Me.wpSourceType = New DevExpress.XtraWizard.WizardPage()
        Me.lstDataSources = New Elsazo.ClientApps.ClickToShip.Application.Controls.ListBoxExtended()
        Me.wpFinal = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.grdImportSummary = New DevExpress.XtraGrid.GridControl()
        Me.grdImportSummaryView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colResult = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRowNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colErrorDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.wpDelimiters = New DevExpress.XtraWizard.WizardPage()
        Me.tcProperties = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gcFileProperties = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFileProperties = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.chkHasHeaders = New System.Windows.Forms.CheckBox()
        Me.lblValueDelimiter = New System.Windows.Forms.Label()
        Me.txtEscape = New System.Windows.Forms.TextBox()
        Me.lblValueQualifier = New System.Windows.Forms.Label()
        Me.txtQualifier = New System.Windows.Forms.TextBox()
        Me.lblEscapeChar = New System.Windows.Forms.Label()
        Me.txtDelimiter = New System.Windows.Forms.TextBox()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gcServerProperties = New DevExpress.XtraEditors.GroupControl()
        Me.tlpServerProperties = New System.Windows.Forms.TableLayoutPanel()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.gcDataSourceProperties = New DevExpress.XtraEditors.GroupControl()
        Me.tlpODBCProperties = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDataSources = New System.Windows.Forms.Label()
        Me.cmbDataSources = New Elsazo.ClientApps.ClickToShip.Application.Controls.ComboBoxExtended()
        Me.wpTemplate = New DevExpress.XtraWizard.WizardPage()
        Me.lstTemplates = New System.Windows.Forms.ListBox()
        Me.cmTemplates = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmTemplatesDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.wpSheetSelection = New DevExpress.XtraWizard.WizardPage()
        Me.lstTables = New Elsazo.ClientApps.ClickToShip.Application.Controls.ListBoxExtended()
        Me.wpMappingGrid = New DevExpress.XtraWizard.WizardPage()
        Me.grdColumns = New DevExpress.XtraGrid.GridControl()
        Me.ImportFieldDefinitionExtendedRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.grdvColumns = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colRequired = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.colDisplayName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSrcFldName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUserSuppliedValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCategory = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.repReadWriteEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repReadOnlyEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.repCountryList = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.CountryRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.repCurrencyList = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.CurrencyRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.repWeightUnit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.WeightUnitRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.repVolumeUnit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.VolumeUnitRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.repProduct = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ProductRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.repNumeric = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repRequired = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repAccounts = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.AccountRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.repCheckBox = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repExporterType = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ExporterTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.wpConditions = New DevExpress.XtraWizard.WizardPage()
        Me.lstConditions = New System.Windows.Forms.ListBox()
        Me.wpSummary = New DevExpress.XtraWizard.WizardPage()
        Me.tlpSummary = New System.Windows.Forms.TableLayoutPanel()
        Me.gcSaveTemplate = New DevExpress.XtraEditors.GroupControl()
        Me.tlpSaveTemplate = New System.Windows.Forms.TableLayoutPanel()
        Me.chkbTemplate = New System.Windows.Forms.CheckBox()
        Me.txtTemplateName = New System.Windows.Forms.TextBox()
        Me.grdSummary = New DevExpress.XtraGrid.GridControl()
        Me.grdvSummary = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSettingName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSettingValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repComboSave = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.wzImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzImport.SuspendLayout()
        Me.wpWelcome.SuspendLayout()
        Me.wpSourceType.SuspendLayout()
        Me.wpFinal.SuspendLayout()
        CType(Me.grdImportSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdImportSummaryView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wpDelimiters.SuspendLayout()
        Me.tcProperties.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.gcFileProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFileProperties.SuspendLayout()
        Me.tlpFileProperties.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.gcServerProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcServerProperties.SuspendLayout()
        Me.tlpServerProperties.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.gcDataSourceProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDataSourceProperties.SuspendLayout()
        Me.tlpODBCProperties.SuspendLayout()
        Me.wpTemplate.SuspendLayout()
        Me.cmTemplates.SuspendLayout()
        Me.wpSheetSelection.SuspendLayout()
        Me.wpMappingGrid.SuspendLayout()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportFieldDefinitionExtendedRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDateEdit.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repReadWriteEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repReadOnlyEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCountryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCurrencyList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repWeightUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WeightUnitRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repVolumeUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolumeUnitRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repRequired, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCheckBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repExporterType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExporterTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wpConditions.SuspendLayout()
        Me.wpSummary.SuspendLayout()
        Me.tlpSummary.SuspendLayout()
        CType(Me.gcSaveTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSaveTemplate.SuspendLayout()
        Me.tlpSaveTemplate.SuspendLayout()
        CType(Me.grdSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repComboSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wzImport
        '
        Me.wzImport.Controls.Add(Me.wpWelcome)
        Me.wzImport.Controls.Add(Me.wpSourceType)
        Me.wzImport.Controls.Add(Me.wpFinal)
        Me.wzImport.Controls.Add(Me.wpDelimiters)
        Me.wzImport.Controls.Add(Me.wpTemplate)
        Me.wzImport.Controls.Add(Me.wpSheetSelection)
        Me.wzImport.Controls.Add(Me.wpMappingGrid)
        Me.wzImport.Controls.Add(Me.wpConditions)
        Me.wzImport.Controls.Add(Me.wpSummary)
        resources.ApplyResources(Me.wzImport, "wzImport")
        Me.wzImport.Name = "wzImport"
        Me.wzImport.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.wpWelcome, Me.wpTemplate, Me.wpSourceType, Me.wpDelimiters, Me.wpSheetSelection, Me.wpMappingGrid, Me.wpConditions, Me.wpSummary, Me.wpFinal})
        Me.wzImport.WizardStyle = DevExpress.XtraWizard.WizardStyle.WizardAero
        '
        'wpWelcome
        '
        Me.wpWelcome.Controls.Add(Me.lblWelcomeNote)
        resources.ApplyResources(Me.wpWelcome, "wpWelcome")
        Me.wpWelcome.Name = "wpWelcome"
        '
        'lblWelcomeNote
        '
        resources.ApplyResources(Me.lblWelcomeNote, "lblWelcomeNote")
        Me.lblWelcomeNote.BackColor = System.Drawing.Color.Transparent
        Me.lblWelcomeNote.Name = "lblWelcomeNote"
        '
        'wpSourceType
        '
        Me.wpSourceType.Controls.Add(Me.lstDataSources)
        resources.ApplyResources(Me.wpSourceType, "wpSourceType")
        Me.wpSourceType.Name = "wpSourceType"
        '
        'lstDataSources
        '
        Me.lstDataSources.FormattingEnabled = True
        resources.ApplyResources(Me.lstDataSources, "lstDataSources")
        Me.lstDataSources.Name = "lstDataSources"
        '
        'wpFinal
        '
        Me.wpFinal.AllowBack = False
        Me.wpFinal.AllowCancel = False
        Me.wpFinal.Controls.Add(Me.grdImportSummary)
        resources.ApplyResources(Me.wpFinal, "wpFinal")
        Me.wpFinal.Name = "wpFinal"
        '
        'grdImportSummary
        '
        resources.ApplyResources(Me.grdImportSummary, "grdImportSummary")
        Me.grdImportSummary.MainView = Me.grdImportSummaryView
        Me.grdImportSummary.Name = "grdImportSummary"
        Me.grdImportSummary.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdImportSummaryView})
        '
        'grdImportSummaryView
        '
        Me.grdImportSummaryView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colResult, Me.colRowNumber, Me.colErrorDescription})
        Me.grdImportSummaryView.GridControl = Me.grdImportSummary
        Me.grdImportSummaryView.GroupCount = 1
        Me.grdImportSummaryView.Name = "grdImportSummaryView"
        Me.grdImportSummaryView.OptionsBehavior.Editable = False
        Me.grdImportSummaryView.OptionsCustomization.AllowColumnMoving = False
        Me.grdImportSummaryView.OptionsCustomization.AllowGroup = False
        Me.grdImportSummaryView.OptionsCustomization.AllowSort = False
        Me.grdImportSummaryView.OptionsMenu.EnableColumnMenu = False
        Me.grdImportSummaryView.OptionsView.ShowFooter = True
        Me.grdImportSummaryView.OptionsView.ShowGroupPanel = False
        Me.grdImportSummaryView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colResult, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colResult
        '
        resources.ApplyResources(Me.colResult, "colResult")
        Me.colResult.FieldName = "ResultDescription"
        Me.colResult.Name = "colResult"
        '
        'colRowNumber
        '
        resources.ApplyResources(Me.colRowNumber, "colRowNumber")
        Me.colRowNumber.FieldName = "RowNumber"
        Me.colRowNumber.Name = "colRowNumber"
        Me.colRowNumber.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(CType(resources.GetObject("colRowNumber.Summary"), DevExpress.Data.SummaryItemType), resources.GetString("colRowNumber.Summary1"), resources.GetString("colRowNumber.Summary2"))})
        '
        'colErrorDescription
        '
        resources.ApplyResources(Me.colErrorDescription, "colErrorDescription")
        Me.colErrorDescription.FieldName = "ErrorDescription"
        Me.colErrorDescription.Name = "colErrorDescription"
        '
        'wpDelimiters
        '
        Me.wpDelimiters.Controls.Add(Me.tcProperties)
        resources.ApplyResources(Me.wpDelimiters, "wpDelimiters")
        Me.wpDelimiters.Name = "wpDelimiters"
        '
        'tcProperties
        '
        Me.tcProperties.Controls.Add(Me.TabPage1)
        Me.tcProperties.Controls.Add(Me.TabPage2)
        Me.tcProperties.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.tcProperties, "tcProperties")
        Me.tcProperties.Name = "tcProperties"
        Me.tcProperties.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gcFileProperties)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gcFileProperties
        '
        Me.gcFileProperties.Controls.Add(Me.tlpFileProperties)
        resources.ApplyResources(Me.gcFileProperties, "gcFileProperties")
        Me.gcFileProperties.Name = "gcFileProperties"
        '
        'tlpFileProperties
        '
        resources.ApplyResources(Me.tlpFileProperties, "tlpFileProperties")
        Me.tlpFileProperties.Controls.Add(Me.lblFileName, 0, 0)
        Me.tlpFileProperties.Controls.Add(Me.chkHasHeaders, 1, 4)
        Me.tlpFileProperties.Controls.Add(Me.lblValueDelimiter, 0, 1)
        Me.tlpFileProperties.Controls.Add(Me.txtEscape, 1, 3)
        Me.tlpFileProperties.Controls.Add(Me.lblValueQualifier, 0, 2)
        Me.tlpFileProperties.Controls.Add(Me.txtQualifier, 1, 2)
        Me.tlpFileProperties.Controls.Add(Me.lblEscapeChar, 0, 3)
        Me.tlpFileProperties.Controls.Add(Me.txtDelimiter, 1, 1)
        Me.tlpFileProperties.Controls.Add(Me.txtFilePath, 1, 0)
        Me.tlpFileProperties.Controls.Add(Me.btnBrowse, 3, 0)
        Me.tlpFileProperties.Name = "tlpFileProperties"
        '
        'lblFileName
        '
        resources.ApplyResources(Me.lblFileName, "lblFileName")
        Me.lblFileName.Name = "lblFileName"
        '
        'chkHasHeaders
        '
        resources.ApplyResources(Me.chkHasHeaders, "chkHasHeaders")
        Me.chkHasHeaders.Checked = True
        Me.chkHasHeaders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHasHeaders.Name = "chkHasHeaders"
        Me.chkHasHeaders.UseVisualStyleBackColor = True
        '
        'lblValueDelimiter
        '
        resources.ApplyResources(Me.lblValueDelimiter, "lblValueDelimiter")
        Me.lblValueDelimiter.Name = "lblValueDelimiter"
        '
        'txtEscape
        '
        resources.ApplyResources(Me.txtEscape, "txtEscape")
        Me.txtEscape.Name = "txtEscape"
        '
        'lblValueQualifier
        '
        resources.ApplyResources(Me.lblValueQualifier, "lblValueQualifier")
        Me.lblValueQualifier.Name = "lblValueQualifier"
        '
        'txtQualifier
        '
        resources.ApplyResources(Me.txtQualifier, "txtQualifier")
        Me.txtQualifier.Name = "txtQualifier"
        '
        'lblEscapeChar
        '
        resources.ApplyResources(Me.lblEscapeChar, "lblEscapeChar")
        Me.lblEscapeChar.Name = "lblEscapeChar"
        '
        'txtDelimiter
        '
        resources.ApplyResources(Me.txtDelimiter, "txtDelimiter")
        Me.txtDelimiter.Name = "txtDelimiter"
        '
        'txtFilePath
        '
        resources.ApplyResources(Me.txtFilePath, "txtFilePath")
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Tag = ""
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gcServerProperties)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gcServerProperties
        '
        Me.gcServerProperties.Controls.Add(Me.tlpServerProperties)
        resources.ApplyResources(Me.gcServerProperties, "gcServerProperties")
        Me.gcServerProperties.Name = "gcServerProperties"
        '
        'tlpServerProperties
        '
        resources.ApplyResources(Me.tlpServerProperties, "tlpServerProperties")
        Me.tlpServerProperties.Controls.Add(Me.lblServerName, 0, 0)
        Me.tlpServerProperties.Controls.Add(Me.txtServerName, 1, 0)
        Me.tlpServerProperties.Name = "tlpServerProperties"
        '
        'lblServerName
        '
        resources.ApplyResources(Me.lblServerName, "lblServerName")
        Me.lblServerName.Name = "lblServerName"
        '
        'txtServerName
        '
        resources.ApplyResources(Me.txtServerName, "txtServerName")
        Me.txtServerName.Name = "txtServerName"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.gcDataSourceProperties)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'gcDataSourceProperties
        '
        Me.gcDataSourceProperties.Controls.Add(Me.tlpODBCProperties)
        resources.ApplyResources(Me.gcDataSourceProperties, "gcDataSourceProperties")
        Me.gcDataSourceProperties.Name = "gcDataSourceProperties"
        '
        'tlpODBCProperties
        '
        resources.ApplyResources(Me.tlpODBCProperties, "tlpODBCProperties")
        Me.tlpODBCProperties.Controls.Add(Me.lblDataSources, 0, 0)
        Me.tlpODBCProperties.Controls.Add(Me.cmbDataSources, 1, 0)
        Me.tlpODBCProperties.Name = "tlpODBCProperties"
        '
        'lblDataSources
        '
        resources.ApplyResources(Me.lblDataSources, "lblDataSources")
        Me.lblDataSources.Name = "lblDataSources"
        '
        'cmbDataSources
        '
        resources.ApplyResources(Me.cmbDataSources, "cmbDataSources")
        Me.cmbDataSources.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataSources.FormattingEnabled = True
        Me.cmbDataSources.Name = "cmbDataSources"
        Me.cmbDataSources.Tag = "1"
        '
        'wpTemplate
        '
        Me.wpTemplate.Controls.Add(Me.lstTemplates)
        resources.ApplyResources(Me.wpTemplate, "wpTemplate")
        Me.wpTemplate.Name = "wpTemplate"
        '
        'lstTemplates
        '
        Me.lstTemplates.ContextMenuStrip = Me.cmTemplates
        Me.lstTemplates.DisplayMember = "Name"
        resources.ApplyResources(Me.lstTemplates, "lstTemplates")
        Me.lstTemplates.FormattingEnabled = True
        Me.lstTemplates.Name = "lstTemplates"
        Me.lstTemplates.ValueMember = "ID"
        '
        'cmTemplates
        '
        Me.cmTemplates.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmTemplates.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmTemplatesDelete})
        Me.cmTemplates.Name = "cmTemplates"
        resources.ApplyResources(Me.cmTemplates, "cmTemplates")
        '
        'cmTemplatesDelete
        '
        Me.cmTemplatesDelete.Name = "cmTemplatesDelete"
        resources.ApplyResources(Me.cmTemplatesDelete, "cmTemplatesDelete")
        '
        'wpSheetSelection
        '
        Me.wpSheetSelection.Controls.Add(Me.lstTables)
        resources.ApplyResources(Me.wpSheetSelection, "wpSheetSelection")
        Me.wpSheetSelection.Name = "wpSheetSelection"
        '
        'lstTables
        '
        Me.lstTables.FormattingEnabled = True
        resources.ApplyResources(Me.lstTables, "lstTables")
        Me.lstTables.Name = "lstTables"
        '
        'wpMappingGrid
        '
        Me.wpMappingGrid.Controls.Add(Me.grdColumns)
        resources.ApplyResources(Me.wpMappingGrid, "wpMappingGrid")
        Me.wpMappingGrid.Name = "wpMappingGrid"
        '
        'grdColumns
        '
        Me.grdColumns.DataSource = Me.ImportFieldDefinitionExtendedRecordBindingSource
        resources.ApplyResources(Me.grdColumns, "grdColumns")
        Me.grdColumns.MainView = Me.grdvColumns
        Me.grdColumns.Name = "grdColumns"
        Me.grdColumns.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repDateEdit, Me.repReadWriteEdit, Me.repReadOnlyEdit, Me.repComboBox, Me.RepositoryItemComboBox1, Me.repCountryList, Me.repCurrencyList, Me.repWeightUnit, Me.repVolumeUnit, Me.repProduct, Me.repNumeric, Me.repRequired, Me.repAccounts, Me.RepositoryItemPictureEdit1, Me.RepositoryItemLookUpEdit1, Me.repCheckBox, Me.repExporterType})
        Me.grdColumns.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvColumns})
        '
        'ImportFieldDefinitionExtendedRecordBindingSource
        '
        Me.ImportFieldDefinitionExtendedRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ImportFieldDefinitionExtendedRecord)
        '
        'grdvColumns
        '
        Me.grdvColumns.Appearance.Row.ForeColor = CType(resources.GetObject("grdvColumns.Appearance.Row.ForeColor"), System.Drawing.Color)
        Me.grdvColumns.Appearance.Row.Options.UseForeColor = True
        Me.grdvColumns.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRequired, Me.colDisplayName, Me.colSrcFldName, Me.colUserSuppliedValue, Me.colCategory})
        Me.grdvColumns.GridControl = Me.grdColumns
        Me.grdvColumns.Name = "grdvColumns"
        Me.grdvColumns.OptionsCustomization.AllowColumnMoving = False
        Me.grdvColumns.OptionsCustomization.AllowFilter = False
        Me.grdvColumns.OptionsCustomization.AllowGroup = False
        Me.grdvColumns.OptionsCustomization.AllowQuickHideColumns = False
        Me.grdvColumns.OptionsCustomization.AllowSort = False
        Me.grdvColumns.OptionsFilter.AllowFilterEditor = False
        Me.grdvColumns.OptionsMenu.EnableColumnMenu = False
        Me.grdvColumns.OptionsMenu.EnableFooterMenu = False
        Me.grdvColumns.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdvColumns.OptionsView.ShowGroupPanel = False
        '
        'colRequired
        '
        resources.ApplyResources(Me.colRequired, "colRequired")
        Me.colRequired.ColumnEdit = Me.RepositoryItemPictureEdit1
        Me.colRequired.FieldName = "Image"
        Me.colRequired.Name = "colRequired"
        Me.colRequired.OptionsColumn.AllowEdit = False
        Me.colRequired.OptionsColumn.AllowFocus = False
        Me.colRequired.OptionsColumn.ReadOnly = True
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.AllowFocused = False
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        resources.ApplyResources(Me.RepositoryItemPictureEdit1, "RepositoryItemPictureEdit1")
        Me.RepositoryItemPictureEdit1.ReadOnly = True
        Me.RepositoryItemPictureEdit1.ShowMenu = False
        '
        'colDisplayName
        '
        resources.ApplyResources(Me.colDisplayName, "colDisplayName")
        Me.colDisplayName.FieldName = "DisplayName"
        Me.colDisplayName.Name = "colDisplayName"
        Me.colDisplayName.OptionsColumn.AllowEdit = False
        '
        'colSrcFldName
        '
        resources.ApplyResources(Me.colSrcFldName, "colSrcFldName")
        Me.colSrcFldName.FieldName = "SrcFldName"
        Me.colSrcFldName.Name = "colSrcFldName"
        '
        'colUserSuppliedValue
        '
        resources.ApplyResources(Me.colUserSuppliedValue, "colUserSuppliedValue")
        Me.colUserSuppliedValue.FieldName = "UserSuppliedValue"
        Me.colUserSuppliedValue.Name = "colUserSuppliedValue"
        '
        'colCategory
        '
        resources.ApplyResources(Me.colCategory, "colCategory")
        Me.colCategory.FieldName = "Category"
        Me.colCategory.Name = "colCategory"
        '
        'repDateEdit
        '
        resources.ApplyResources(Me.repDateEdit, "repDateEdit")
        Me.repDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repDateEdit.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repDateEdit.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDateEdit.Name = "repDateEdit"
        '
        'repReadWriteEdit
        '
        resources.ApplyResources(Me.repReadWriteEdit, "repReadWriteEdit")
        Me.repReadWriteEdit.Name = "repReadWriteEdit"
        '
        'repReadOnlyEdit
        '
        resources.ApplyResources(Me.repReadOnlyEdit, "repReadOnlyEdit")
        Me.repReadOnlyEdit.Name = "repReadOnlyEdit"
        Me.repReadOnlyEdit.ReadOnly = True
        '
        'repComboBox
        '
        resources.ApplyResources(Me.repComboBox, "repComboBox")
        Me.repComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repComboBox.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repComboBox.Items.AddRange(New Object() {resources.GetString("repComboBox.Items"), resources.GetString("repComboBox.Items1"), resources.GetString("repComboBox.Items2")})
        Me.repComboBox.Name = "repComboBox"
        Me.repComboBox.Sorted = True
        Me.repComboBox.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemComboBox1
        '
        resources.ApplyResources(Me.RepositoryItemComboBox1, "RepositoryItemComboBox1")
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemComboBox1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'repCountryList
        '
        resources.ApplyResources(Me.repCountryList, "repCountryList")
        Me.repCountryList.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repCountryList.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repCountryList.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("repCountryList.Columns"), resources.GetString("repCountryList.Columns1"), CType(resources.GetObject("repCountryList.Columns2"), Integer), CType(resources.GetObject("repCountryList.Columns3"), DevExpress.Utils.FormatType), resources.GetString("repCountryList.Columns4"), CType(resources.GetObject("repCountryList.Columns5"), Boolean), CType(resources.GetObject("repCountryList.Columns6"), DevExpress.Utils.HorzAlignment))})
        Me.repCountryList.DataSource = Me.CountryRecordBindingSource
        Me.repCountryList.DisplayMember = "Country_Name"
        Me.repCountryList.Name = "repCountryList"
        Me.repCountryList.ValueMember = "ID"
        '
        'CountryRecordBindingSource
        '
        Me.CountryRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CountryRecord)
        '
        'repCurrencyList
        '
        resources.ApplyResources(Me.repCurrencyList, "repCurrencyList")
        Me.repCurrencyList.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repCurrencyList.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repCurrencyList.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("repCurrencyList.Columns"), resources.GetString("repCurrencyList.Columns1"), CType(resources.GetObject("repCurrencyList.Columns2"), Integer), CType(resources.GetObject("repCurrencyList.Columns3"), DevExpress.Utils.FormatType), resources.GetString("repCurrencyList.Columns4"), CType(resources.GetObject("repCurrencyList.Columns5"), Boolean), CType(resources.GetObject("repCurrencyList.Columns6"), DevExpress.Utils.HorzAlignment))})
        Me.repCurrencyList.DataSource = Me.CurrencyRecordBindingSource
        Me.repCurrencyList.DisplayMember = "Currency_Name"
        Me.repCurrencyList.Name = "repCurrencyList"
        Me.repCurrencyList.ValueMember = "ID"
        '
        'CurrencyRecordBindingSource
        '
        Me.CurrencyRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CurrencyRecord)
        '
        'repWeightUnit
        '
        resources.ApplyResources(Me.repWeightUnit, "repWeightUnit")
        Me.repWeightUnit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repWeightUnit.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repWeightUnit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("repWeightUnit.Columns"), resources.GetString("repWeightUnit.Columns1"), CType(resources.GetObject("repWeightUnit.Columns2"), Integer), CType(resources.GetObject("repWeightUnit.Columns3"), DevExpress.Utils.FormatType), resources.GetString("repWeightUnit.Columns4"), CType(resources.GetObject("repWeightUnit.Columns5"), Boolean), CType(resources.GetObject("repWeightUnit.Columns6"), DevExpress.Utils.HorzAlignment))})
        Me.repWeightUnit.DataSource = Me.WeightUnitRecordBindingSource
        Me.repWeightUnit.DisplayMember = "Id"
        Me.repWeightUnit.Name = "repWeightUnit"
        Me.repWeightUnit.ValueMember = "Id"
        '
        'WeightUnitRecordBindingSource
        '
        Me.WeightUnitRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.WeightUnitRecord)
        '
        'repVolumeUnit
        '
        resources.ApplyResources(Me.repVolumeUnit, "repVolumeUnit")
        Me.repVolumeUnit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repVolumeUnit.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repVolumeUnit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("repVolumeUnit.Columns"), resources.GetString("repVolumeUnit.Columns1"), CType(resources.GetObject("repVolumeUnit.Columns2"), Integer), CType(resources.GetObject("repVolumeUnit.Columns3"), DevExpress.Utils.FormatType), resources.GetString("repVolumeUnit.Columns4"), CType(resources.GetObject("repVolumeUnit.Columns5"), Boolean), CType(resources.GetObject("repVolumeUnit.Columns6"), DevExpress.Utils.HorzAlignment))})
        Me.repVolumeUnit.DataSource = Me.VolumeUnitRecordBindingSource
        Me.repVolumeUnit.DisplayMember = "Id"
        Me.repVolumeUnit.Name = "repVolumeUnit"
        Me.repVolumeUnit.ValueMember = "Id"
        '
        'repProduct
        '
        resources.ApplyResources(Me.repProduct, "repProduct")
        Me.repProduct.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repProduct.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repProduct.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("repProduct.Columns"), resources.GetString("repProduct.Columns1"), CType(resources.GetObject("repProduct.Columns2"), Integer), CType(resources.GetObject("repProduct.Columns3"), DevExpress.Utils.FormatType), resources.GetString("repProduct.Columns4"), CType(resources.GetObject("repProduct.Columns5"), Boolean), CType(resources.GetObject("repProduct.Columns6"), DevExpress.Utils.HorzAlignment))})
        Me.repProduct.DataSource = Me.ProductRecordBindingSource
        Me.repProduct.DisplayMember = "Product_Name"
        Me.repProduct.Name = "repProduct"
        Me.repProduct.ValueMember = "Product_Code"
        '
        'ProductRecordBindingSource
        '
        Me.ProductRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.ProductRecord)
        '
        'repNumeric
        '
        resources.ApplyResources(Me.repNumeric, "repNumeric")
        Me.repNumeric.Mask.EditMask = resources.GetString("repNumeric.Mask.EditMask")
        Me.repNumeric.Mask.MaskType = CType(resources.GetObject("repNumeric.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.repNumeric.Name = "repNumeric"
        Me.repNumeric.Tag = "3"
        '
        'repRequired
        '
        resources.ApplyResources(Me.repRequired, "repRequired")
        Me.repRequired.Name = "repRequired"
        Me.repRequired.Tag = "1"
        '
        'repAccounts
        '
        resources.ApplyResources(Me.repAccounts, "repAccounts")
        Me.repAccounts.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repAccounts.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repAccounts.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("repAccounts.Columns"), resources.GetString("repAccounts.Columns1"), CType(resources.GetObject("repAccounts.Columns2"), Integer), CType(resources.GetObject("repAccounts.Columns3"), DevExpress.Utils.FormatType), resources.GetString("repAccounts.Columns4"), CType(resources.GetObject("repAccounts.Columns5"), Boolean), CType(resources.GetObject("repAccounts.Columns6"), DevExpress.Utils.HorzAlignment))})
        Me.repAccounts.DataSource = Me.AccountRecordBindingSource
        Me.repAccounts.DisplayMember = "Number"
        Me.repAccounts.Name = "repAccounts"
        Me.repAccounts.ValueMember = "Number"
        '
        'AccountRecordBindingSource
        '
        Me.AccountRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.AccountRecord)
        '
        'RepositoryItemLookUpEdit1
        '
        resources.ApplyResources(Me.RepositoryItemLookUpEdit1, "RepositoryItemLookUpEdit1")
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemLookUpEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        '
        'repCheckBox
        '
        Me.repCheckBox.AllowGrayed = True
        Me.repCheckBox.Name = "repCheckBox"
        Me.repCheckBox.Tag = ""
        '
        'repExporterType
        '
        resources.ApplyResources(Me.repExporterType, "repExporterType")
        Me.repExporterType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repExporterType.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repExporterType.DataSource = Me.ExporterTypeBindingSource
        Me.repExporterType.Name = "repExporterType"
        '
        'ExporterTypeBindingSource
        '
        Me.ExporterTypeBindingSource.DataSource = GetType(String)
        '
        'wpConditions
        '
        Me.wpConditions.Controls.Add(Me.lstConditions)
        resources.ApplyResources(Me.wpConditions, "wpConditions")
        Me.wpConditions.Name = "wpConditions"
        '
        'lstConditions
        '
        Me.lstConditions.FormattingEnabled = True
        resources.ApplyResources(Me.lstConditions, "lstConditions")
        Me.lstConditions.Name = "lstConditions"
        Me.lstConditions.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        '
        'wpSummary
        '
        Me.wpSummary.Controls.Add(Me.tlpSummary)
        resources.ApplyResources(Me.wpSummary, "wpSummary")
        Me.wpSummary.Name = "wpSummary"
        '
        'tlpSummary
        '
        resources.ApplyResources(Me.tlpSummary, "tlpSummary")
        Me.tlpSummary.Controls.Add(Me.gcSaveTemplate, 0, 0)
        Me.tlpSummary.Controls.Add(Me.grdSummary, 0, 1)
        Me.tlpSummary.Name = "tlpSummary"
        '
        'gcSaveTemplate
        '
        Me.gcSaveTemplate.Controls.Add(Me.tlpSaveTemplate)
        resources.ApplyResources(Me.gcSaveTemplate, "gcSaveTemplate")
        Me.gcSaveTemplate.Name = "gcSaveTemplate"
        '
        'tlpSaveTemplate
        '
        resources.ApplyResources(Me.tlpSaveTemplate, "tlpSaveTemplate")
        Me.tlpSaveTemplate.Controls.Add(Me.chkbTemplate, 0, 0)
        Me.tlpSaveTemplate.Controls.Add(Me.txtTemplateName, 1, 0)
        Me.tlpSaveTemplate.Name = "tlpSaveTemplate"
        '
        'chkbTemplate
        '
        resources.ApplyResources(Me.chkbTemplate, "chkbTemplate")
        Me.chkbTemplate.Name = "chkbTemplate"
        Me.chkbTemplate.UseVisualStyleBackColor = True
        '
        'txtTemplateName
        '
        resources.ApplyResources(Me.txtTemplateName, "txtTemplateName")
        Me.txtTemplateName.Name = "txtTemplateName"
        '
        'grdSummary
        '
        resources.ApplyResources(Me.grdSummary, "grdSummary")
        Me.grdSummary.MainView = Me.grdvSummary
        Me.grdSummary.Name = "grdSummary"
        Me.grdSummary.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repComboSave})
        Me.grdSummary.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvSummary})
        '
        'grdvSummary
        '
        Me.grdvSummary.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSettingName, Me.colSettingValue})
        Me.grdvSummary.GridControl = Me.grdSummary
        Me.grdvSummary.Name = "grdvSummary"
        Me.grdvSummary.OptionsCustomization.AllowColumnMoving = False
        Me.grdvSummary.OptionsCustomization.AllowFilter = False
        Me.grdvSummary.OptionsCustomization.AllowGroup = False
        Me.grdvSummary.OptionsFilter.AllowFilterEditor = False
        Me.grdvSummary.OptionsMenu.EnableColumnMenu = False
        Me.grdvSummary.OptionsMenu.EnableFooterMenu = False
        Me.grdvSummary.OptionsMenu.EnableGroupPanelMenu = False
        Me.grdvSummary.OptionsView.ShowFooter = True
        Me.grdvSummary.OptionsView.ShowGroupPanel = False
        '
        'colSettingName
        '
        resources.ApplyResources(Me.colSettingName, "colSettingName")
        Me.colSettingName.FieldName = "SettingName"
        Me.colSettingName.Name = "colSettingName"
        Me.colSettingName.OptionsColumn.AllowEdit = False
        '
        'colSettingValue
        '
        resources.ApplyResources(Me.colSettingValue, "colSettingValue")
        Me.colSettingValue.FieldName = "SettingValue"
        Me.colSettingValue.Name = "colSettingValue"
        '
        'repComboSave
        '
        resources.ApplyResources(Me.repComboSave, "repComboSave")
        Me.repComboSave.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("repComboSave.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repComboSave.Items.AddRange(New Object() {resources.GetString("repComboSave.Items"), resources.GetString("repComboSave.Items1")})
        Me.repComboSave.Name = "repComboSave"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.TextBox3, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.RadioButton1, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TextBox3
        '
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.Name = "TextBox3"
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'BaseImportForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.wzImport)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BaseImportForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.wzImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzImport.ResumeLayout(False)
        Me.wpWelcome.ResumeLayout(False)
        Me.wpWelcome.PerformLayout()
        Me.wpSourceType.ResumeLayout(False)
        Me.wpFinal.ResumeLayout(False)
        CType(Me.grdImportSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdImportSummaryView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wpDelimiters.ResumeLayout(False)
        Me.tcProperties.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.gcFileProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFileProperties.ResumeLayout(False)
        Me.tlpFileProperties.ResumeLayout(False)
        Me.tlpFileProperties.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.gcServerProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcServerProperties.ResumeLayout(False)
        Me.tlpServerProperties.ResumeLayout(False)
        Me.tlpServerProperties.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.gcDataSourceProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDataSourceProperties.ResumeLayout(False)
        Me.tlpODBCProperties.ResumeLayout(False)
        Me.tlpODBCProperties.PerformLayout()
        Me.wpTemplate.ResumeLayout(False)
        Me.cmTemplates.ResumeLayout(False)
        Me.wpSheetSelection.ResumeLayout(False)
        Me.wpMappingGrid.ResumeLayout(False)
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportFieldDefinitionExtendedRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDateEdit.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repReadWriteEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repReadOnlyEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCountryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCurrencyList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repWeightUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WeightUnitRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repVolumeUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumeUnitRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repRequired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCheckBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repExporterType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExporterTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wpConditions.ResumeLayout(False)
        Me.wpSummary.ResumeLayout(False)
        Me.tlpSummary.ResumeLayout(False)
        CType(Me.gcSaveTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSaveTemplate.ResumeLayout(False)
        Me.tlpSaveTemplate.ResumeLayout(False)
        Me.tlpSaveTemplate.PerformLayout()
        CType(Me.grdSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repComboSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
