<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuotationsView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuotationsView))
        Me.rcQuotations = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpQuotations = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgQuotations = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpDetails = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.grdDetails = New DevExpress.XtraGrid.GridControl()
        Me.grdvDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colProduct = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPieces = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWeightUnit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrossWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVolumetricWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeableWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCurrency = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tlpServicesAmounts = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpAmounts = New System.Windows.Forms.TableLayoutPanel()
        Me.txtInsuranceAmount = New System.Windows.Forms.TextBox()
        Me.lblInsuranceAmount = New System.Windows.Forms.Label()
        Me.txtCODAmount = New System.Windows.Forms.TextBox()
        Me.lblCODAmount = New System.Windows.Forms.Label()
        Me.lbServices = New System.Windows.Forms.ListBox()
        Me.tlpHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpOriginDestination = New System.Windows.Forms.TableLayoutPanel()
        Me.gcDestination = New DevExpress.XtraEditors.GroupControl()
        Me.tlpDestination = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDestinationCity = New System.Windows.Forms.Label()
        Me.txtDestinationCountry = New System.Windows.Forms.TextBox()
        Me.lblDestinationCountry = New System.Windows.Forms.Label()
        Me.lblDestinationState = New System.Windows.Forms.Label()
        Me.lblDestinationZipCode = New System.Windows.Forms.Label()
        Me.txtDestinationZipCode = New System.Windows.Forms.TextBox()
        Me.txtDestinationCity = New System.Windows.Forms.TextBox()
        Me.txtDestinationState = New System.Windows.Forms.TextBox()
        Me.gcOrigin = New DevExpress.XtraEditors.GroupControl()
        Me.tlpOrigin = New System.Windows.Forms.TableLayoutPanel()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.txtOriginCountry = New System.Windows.Forms.TextBox()
        Me.lblOriginState = New System.Windows.Forms.Label()
        Me.lblOriginZipCode = New System.Windows.Forms.Label()
        Me.lblOriginCity = New System.Windows.Forms.Label()
        Me.lblOriginCountry = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.txtOriginState = New System.Windows.Forms.TextBox()
        Me.txtOriginZipCode = New System.Windows.Forms.TextBox()
        Me.txtOriginCity = New System.Windows.Forms.TextBox()
        Me.tlpReference = New System.Windows.Forms.TableLayoutPanel()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.txtEntryDateTime = New System.Windows.Forms.TextBox()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.lblEntryDate = New System.Windows.Forms.Label()
        Me.lblReference = New System.Windows.Forms.Label()
        CType(Me.rcQuotations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.tlpDetails.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpServicesAmounts.SuspendLayout()
        Me.tlpAmounts.SuspendLayout()
        Me.tlpHeader.SuspendLayout()
        Me.tlpOriginDestination.SuspendLayout()
        CType(Me.gcDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDestination.SuspendLayout()
        Me.tlpDestination.SuspendLayout()
        CType(Me.gcOrigin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcOrigin.SuspendLayout()
        Me.tlpOrigin.SuspendLayout()
        Me.tlpReference.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcQuotations
        '
        Me.rcQuotations.ApplicationIcon = My.Resources.Resources.calculate_rates_32
        '
        '
        '
        Me.rcQuotations.ExpandCollapseItem.Id = 0
        Me.rcQuotations.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcQuotations.ExpandCollapseItem, Me.bbiPrint, Me.bbiCancel})
        resources.ApplyResources(Me.rcQuotations, "rcQuotations")
        Me.rcQuotations.MaxItemId = 3
        Me.rcQuotations.Name = "rcQuotations"
        Me.rcQuotations.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpQuotations})
        Me.rcQuotations.ShowToolbarCustomizeItem = False
        Me.rcQuotations.StatusBar = Me.RibbonStatusBar
        Me.rcQuotations.Toolbar.ShowCustomizeItem = False
        '
        'bbiPrint
        '
        resources.ApplyResources(Me.bbiPrint, "bbiPrint")
        Me.bbiPrint.Id = 1
        Me.bbiPrint.LargeGlyph = My.Resources.Resources.print_and_preview_label_32
        Me.bbiPrint.Name = "bbiPrint"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 2
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpQuotations
        '
        Me.rpQuotations.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgQuotations})
        Me.rpQuotations.Name = "rpQuotations"
        resources.ApplyResources(Me.rpQuotations, "rpQuotations")
        '
        'rpgQuotations
        '
        Me.rpgQuotations.ItemLinks.Add(Me.bbiPrint)
        Me.rpgQuotations.ItemLinks.Add(Me.bbiCancel)
        Me.rpgQuotations.Name = "rpgQuotations"
        Me.rpgQuotations.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgQuotations, "rpgQuotations")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcQuotations
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.tlpDetails, 0, 1)
        Me.tlpMain.Controls.Add(Me.tlpHeader, 0, 0)
        Me.tlpMain.Name = "tlpMain"
        '
        'tlpDetails
        '
        resources.ApplyResources(Me.tlpDetails, "tlpDetails")
        Me.tlpDetails.Controls.Add(Me.lblNote, 0, 1)
        Me.tlpDetails.Controls.Add(Me.grdDetails, 0, 2)
        Me.tlpDetails.Controls.Add(Me.tlpServicesAmounts, 0, 0)
        Me.tlpDetails.Name = "tlpDetails"
        '
        'lblNote
        '
        resources.ApplyResources(Me.lblNote, "lblNote")
        Me.lblNote.Name = "lblNote"
        '
        'grdDetails
        '
        resources.ApplyResources(Me.grdDetails, "grdDetails")
        Me.grdDetails.EmbeddedNavigator.Margin = CType(resources.GetObject("grdDetails.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdDetails.MainView = Me.grdvDetails
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvDetails, Me.GridView2, Me.GridView1})
        '
        'grdvDetails
        '
        Me.grdvDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colProduct, Me.colPieces, Me.colWeightUnit, Me.colGrossWeight, Me.colVolumetricWeight, Me.colChargeableWeight, Me.colAmount, Me.colCurrency})
        Me.grdvDetails.GridControl = Me.grdDetails
        Me.grdvDetails.Name = "grdvDetails"
        Me.grdvDetails.OptionsCustomization.AllowColumnMoving = False
        Me.grdvDetails.OptionsCustomization.AllowFilter = False
        Me.grdvDetails.OptionsCustomization.AllowGroup = False
        Me.grdvDetails.OptionsFilter.AllowFilterEditor = False
        Me.grdvDetails.OptionsSelection.CheckBoxSelectorColumnWidth = 50
        Me.grdvDetails.OptionsSelection.MultiSelect = True
        Me.grdvDetails.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.grdvDetails.OptionsView.ShowGroupPanel = False
        resources.ApplyResources(Me.grdvDetails, "grdvDetails")
        '
        'colProduct
        '
        resources.ApplyResources(Me.colProduct, "colProduct")
        Me.colProduct.FieldName = "ProductType"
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
        'colWeightUnit
        '
        resources.ApplyResources(Me.colWeightUnit, "colWeightUnit")
        Me.colWeightUnit.FieldName = "WeightUnit"
        Me.colWeightUnit.Name = "colWeightUnit"
        Me.colWeightUnit.OptionsColumn.AllowEdit = False
        '
        'colGrossWeight
        '
        resources.ApplyResources(Me.colGrossWeight, "colGrossWeight")
        Me.colGrossWeight.FieldName = "GrossWeightValue"
        Me.colGrossWeight.Name = "colGrossWeight"
        Me.colGrossWeight.OptionsColumn.AllowEdit = False
        '
        'colVolumetricWeight
        '
        resources.ApplyResources(Me.colVolumetricWeight, "colVolumetricWeight")
        Me.colVolumetricWeight.FieldName = "VolumetricWeightValue"
        Me.colVolumetricWeight.Name = "colVolumetricWeight"
        Me.colVolumetricWeight.OptionsColumn.AllowEdit = False
        '
        'colChargeableWeight
        '
        resources.ApplyResources(Me.colChargeableWeight, "colChargeableWeight")
        Me.colChargeableWeight.FieldName = "ChargeableWeightValue"
        Me.colChargeableWeight.Name = "colChargeableWeight"
        Me.colChargeableWeight.OptionsColumn.AllowEdit = False
        '
        'colAmount
        '
        resources.ApplyResources(Me.colAmount, "colAmount")
        Me.colAmount.FieldName = "RateValue"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.OptionsColumn.AllowEdit = False
        '
        'colCurrency
        '
        resources.ApplyResources(Me.colCurrency, "colCurrency")
        Me.colCurrency.FieldName = "RateCurrencyCode"
        Me.colCurrency.Name = "colCurrency"
        Me.colCurrency.OptionsColumn.AllowEdit = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grdDetails
        Me.GridView2.Name = "GridView2"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grdDetails
        Me.GridView1.Name = "GridView1"
        '
        'tlpServicesAmounts
        '
        resources.ApplyResources(Me.tlpServicesAmounts, "tlpServicesAmounts")
        Me.tlpServicesAmounts.Controls.Add(Me.tlpAmounts, 1, 0)
        Me.tlpServicesAmounts.Controls.Add(Me.lbServices, 0, 0)
        Me.tlpServicesAmounts.Name = "tlpServicesAmounts"
        '
        'tlpAmounts
        '
        resources.ApplyResources(Me.tlpAmounts, "tlpAmounts")
        Me.tlpAmounts.Controls.Add(Me.txtInsuranceAmount, 1, 1)
        Me.tlpAmounts.Controls.Add(Me.lblInsuranceAmount, 0, 1)
        Me.tlpAmounts.Controls.Add(Me.txtCODAmount, 1, 0)
        Me.tlpAmounts.Controls.Add(Me.lblCODAmount, 0, 0)
        Me.tlpAmounts.Name = "tlpAmounts"
        '
        'txtInsuranceAmount
        '
        Me.txtInsuranceAmount.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtInsuranceAmount, "txtInsuranceAmount")
        Me.txtInsuranceAmount.Name = "txtInsuranceAmount"
        Me.txtInsuranceAmount.ReadOnly = True
        '
        'lblInsuranceAmount
        '
        resources.ApplyResources(Me.lblInsuranceAmount, "lblInsuranceAmount")
        Me.lblInsuranceAmount.Name = "lblInsuranceAmount"
        '
        'txtCODAmount
        '
        Me.txtCODAmount.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCODAmount, "txtCODAmount")
        Me.txtCODAmount.Name = "txtCODAmount"
        Me.txtCODAmount.ReadOnly = True
        '
        'lblCODAmount
        '
        resources.ApplyResources(Me.lblCODAmount, "lblCODAmount")
        Me.lblCODAmount.Name = "lblCODAmount"
        '
        'lbServices
        '
        resources.ApplyResources(Me.lbServices, "lbServices")
        Me.lbServices.FormattingEnabled = True
        Me.lbServices.Name = "lbServices"
        Me.lbServices.SelectionMode = System.Windows.Forms.SelectionMode.None
        '
        'tlpHeader
        '
        resources.ApplyResources(Me.tlpHeader, "tlpHeader")
        Me.tlpHeader.Controls.Add(Me.tlpOriginDestination, 0, 1)
        Me.tlpHeader.Controls.Add(Me.tlpReference, 0, 0)
        Me.tlpHeader.Name = "tlpHeader"
        '
        'tlpOriginDestination
        '
        resources.ApplyResources(Me.tlpOriginDestination, "tlpOriginDestination")
        Me.tlpOriginDestination.Controls.Add(Me.gcDestination, 0, 0)
        Me.tlpOriginDestination.Controls.Add(Me.gcOrigin, 0, 0)
        Me.tlpOriginDestination.Name = "tlpOriginDestination"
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
        Me.tlpDestination.Controls.Add(Me.lblDestinationCity, 0, 2)
        Me.tlpDestination.Controls.Add(Me.txtDestinationCountry, 1, 1)
        Me.tlpDestination.Controls.Add(Me.lblDestinationCountry, 0, 1)
        Me.tlpDestination.Controls.Add(Me.lblDestinationState, 0, 4)
        Me.tlpDestination.Controls.Add(Me.lblDestinationZipCode, 0, 3)
        Me.tlpDestination.Controls.Add(Me.txtDestinationZipCode, 1, 3)
        Me.tlpDestination.Controls.Add(Me.txtDestinationCity, 1, 2)
        Me.tlpDestination.Controls.Add(Me.txtDestinationState, 1, 4)
        Me.tlpDestination.Name = "tlpDestination"
        '
        'lblDestinationCity
        '
        resources.ApplyResources(Me.lblDestinationCity, "lblDestinationCity")
        Me.lblDestinationCity.Name = "lblDestinationCity"
        '
        'txtDestinationCountry
        '
        Me.txtDestinationCountry.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDestinationCountry, "txtDestinationCountry")
        Me.txtDestinationCountry.Name = "txtDestinationCountry"
        Me.txtDestinationCountry.ReadOnly = True
        '
        'lblDestinationCountry
        '
        resources.ApplyResources(Me.lblDestinationCountry, "lblDestinationCountry")
        Me.lblDestinationCountry.Name = "lblDestinationCountry"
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
        Me.txtDestinationZipCode.ReadOnly = True
        '
        'txtDestinationCity
        '
        Me.txtDestinationCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDestinationCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtDestinationCity.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDestinationCity, "txtDestinationCity")
        Me.txtDestinationCity.Name = "txtDestinationCity"
        Me.txtDestinationCity.ReadOnly = True
        Me.txtDestinationCity.Tag = "1"
        '
        'txtDestinationState
        '
        Me.txtDestinationState.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDestinationState, "txtDestinationState")
        Me.txtDestinationState.Name = "txtDestinationState"
        Me.txtDestinationState.ReadOnly = True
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
        Me.tlpOrigin.Controls.Add(Me.txtAccountNumber, 1, 0)
        Me.tlpOrigin.Controls.Add(Me.txtOriginCountry, 1, 1)
        Me.tlpOrigin.Controls.Add(Me.lblOriginState, 0, 4)
        Me.tlpOrigin.Controls.Add(Me.lblOriginZipCode, 0, 3)
        Me.tlpOrigin.Controls.Add(Me.lblOriginCity, 0, 2)
        Me.tlpOrigin.Controls.Add(Me.lblOriginCountry, 0, 1)
        Me.tlpOrigin.Controls.Add(Me.lblAccount, 0, 0)
        Me.tlpOrigin.Controls.Add(Me.txtOriginState, 1, 4)
        Me.tlpOrigin.Controls.Add(Me.txtOriginZipCode, 1, 3)
        Me.tlpOrigin.Controls.Add(Me.txtOriginCity, 1, 2)
        Me.tlpOrigin.Name = "tlpOrigin"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtAccountNumber, "txtAccountNumber")
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.ReadOnly = True
        '
        'txtOriginCountry
        '
        Me.txtOriginCountry.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginCountry, "txtOriginCountry")
        Me.txtOriginCountry.Name = "txtOriginCountry"
        Me.txtOriginCountry.ReadOnly = True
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
        'txtOriginState
        '
        Me.txtOriginState.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginState, "txtOriginState")
        Me.txtOriginState.Name = "txtOriginState"
        Me.txtOriginState.ReadOnly = True
        '
        'txtOriginZipCode
        '
        Me.txtOriginZipCode.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginZipCode, "txtOriginZipCode")
        Me.txtOriginZipCode.Name = "txtOriginZipCode"
        Me.txtOriginZipCode.ReadOnly = True
        '
        'txtOriginCity
        '
        Me.txtOriginCity.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtOriginCity, "txtOriginCity")
        Me.txtOriginCity.Name = "txtOriginCity"
        Me.txtOriginCity.ReadOnly = True
        '
        'tlpReference
        '
        resources.ApplyResources(Me.tlpReference, "tlpReference")
        Me.tlpReference.Controls.Add(Me.txtComments, 1, 2)
        Me.tlpReference.Controls.Add(Me.txtEntryDateTime, 1, 1)
        Me.tlpReference.Controls.Add(Me.txtReference, 1, 0)
        Me.tlpReference.Controls.Add(Me.lblComments, 0, 2)
        Me.tlpReference.Controls.Add(Me.lblEntryDate, 0, 1)
        Me.tlpReference.Controls.Add(Me.lblReference, 0, 0)
        Me.tlpReference.Name = "tlpReference"
        '
        'txtComments
        '
        Me.txtComments.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtComments, "txtComments")
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ReadOnly = True
        '
        'txtEntryDateTime
        '
        Me.txtEntryDateTime.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtEntryDateTime, "txtEntryDateTime")
        Me.txtEntryDateTime.Name = "txtEntryDateTime"
        Me.txtEntryDateTime.ReadOnly = True
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtReference, "txtReference")
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        '
        'lblComments
        '
        resources.ApplyResources(Me.lblComments, "lblComments")
        Me.lblComments.Name = "lblComments"
        '
        'lblEntryDate
        '
        resources.ApplyResources(Me.lblEntryDate, "lblEntryDate")
        Me.lblEntryDate.Name = "lblEntryDate"
        '
        'lblReference
        '
        resources.ApplyResources(Me.lblReference, "lblReference")
        Me.lblReference.Name = "lblReference"
        '
        'frmQuotationsView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcQuotations)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuotationsView"
        Me.Ribbon = Me.rcQuotations
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcQuotations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpDetails.ResumeLayout(False)
        Me.tlpDetails.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpServicesAmounts.ResumeLayout(False)
        Me.tlpAmounts.ResumeLayout(False)
        Me.tlpAmounts.PerformLayout()
        Me.tlpHeader.ResumeLayout(False)
        Me.tlpOriginDestination.ResumeLayout(False)
        CType(Me.gcDestination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDestination.ResumeLayout(False)
        Me.tlpDestination.ResumeLayout(False)
        Me.tlpDestination.PerformLayout()
        CType(Me.gcOrigin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcOrigin.ResumeLayout(False)
        Me.tlpOrigin.ResumeLayout(False)
        Me.tlpOrigin.PerformLayout()
        Me.tlpReference.ResumeLayout(False)
        Me.tlpReference.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcQuotations As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpQuotations As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgQuotations As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpOriginDestination As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcOrigin As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpOrigin As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtOriginCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblOriginState As System.Windows.Forms.Label
    Friend WithEvents lblOriginZipCode As System.Windows.Forms.Label
    Friend WithEvents lblOriginCity As System.Windows.Forms.Label
    Friend WithEvents lblOriginCountry As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents txtOriginState As System.Windows.Forms.TextBox
    Friend WithEvents txtOriginZipCode As System.Windows.Forms.TextBox
    Friend WithEvents txtOriginCity As System.Windows.Forms.TextBox
    Friend WithEvents gcDestination As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpDestination As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDestinationCity As System.Windows.Forms.Label
    Friend WithEvents txtDestinationCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblDestinationCountry As System.Windows.Forms.Label
    Friend WithEvents lblDestinationState As System.Windows.Forms.Label
    Friend WithEvents lblDestinationZipCode As System.Windows.Forms.Label
    Friend WithEvents txtDestinationZipCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinationCity As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinationState As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents tlpReference As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents lblEntryDate As System.Windows.Forms.Label
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents txtEntryDateTime As System.Windows.Forms.TextBox
    Friend WithEvents tlpDetails As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grdDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colProduct As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPieces As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWeightUnit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrossWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVolumetricWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChargeableWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCurrency As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tlpServicesAmounts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpAmounts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtInsuranceAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblInsuranceAmount As System.Windows.Forms.Label
    Friend WithEvents txtCODAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCODAmount As System.Windows.Forms.Label
    Friend WithEvents lbServices As System.Windows.Forms.ListBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
End Class
