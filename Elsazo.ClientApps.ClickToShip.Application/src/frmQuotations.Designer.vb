<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuotations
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuotations))
        Me.rcQuotations = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiViewQuotation = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteQuotations = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiPrintQuotation = New DevExpress.XtraBars.BarButtonItem()
        Me.rpQuotations = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgQuotations = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcQuotations = New DevExpress.XtraGrid.GridControl()
        Me.gvQuotations = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReference = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEntryDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colAccountNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOriginCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOriginCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDestinationCountry = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDestinationCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colComments = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.rcQuotations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcQuotations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvQuotations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcQuotations
        '
        Me.rcQuotations.ApplicationIcon = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.calculate_rates_32
        '
        '
        '
        Me.rcQuotations.ExpandCollapseItem.Id = 0
        Me.rcQuotations.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcQuotations.ExpandCollapseItem, Me.bbiViewQuotation, Me.bbiDeleteQuotations, Me.bbiCancel, Me.bbiPrintQuotation})
        resources.ApplyResources(Me.rcQuotations, "rcQuotations")
        Me.rcQuotations.MaxItemId = 5
        Me.rcQuotations.Name = "rcQuotations"
        Me.rcQuotations.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpQuotations})
        Me.rcQuotations.ShowToolbarCustomizeItem = False
        Me.rcQuotations.StatusBar = Me.RibbonStatusBar
        Me.rcQuotations.Toolbar.ShowCustomizeItem = False
        '
        'bbiViewQuotation
        '
        resources.ApplyResources(Me.bbiViewQuotation, "bbiViewQuotation")
        Me.bbiViewQuotation.Id = 1
        Me.bbiViewQuotation.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.finalize_shipments_321
        Me.bbiViewQuotation.Name = "bbiViewQuotation"
        '
        'bbiDeleteQuotations
        '
        resources.ApplyResources(Me.bbiDeleteQuotations, "bbiDeleteQuotations")
        Me.bbiDeleteQuotations.Id = 2
        Me.bbiDeleteQuotations.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.delet_shipment_32
        Me.bbiDeleteQuotations.Name = "bbiDeleteQuotations"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 3
        Me.bbiCancel.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'bbiPrintQuotation
        '
        resources.ApplyResources(Me.bbiPrintQuotation, "bbiPrintQuotation")
        Me.bbiPrintQuotation.Id = 4
        Me.bbiPrintQuotation.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.print_and_preview_label_32
        Me.bbiPrintQuotation.Name = "bbiPrintQuotation"
        '
        'rpQuotations
        '
        Me.rpQuotations.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgQuotations})
        Me.rpQuotations.Name = "rpQuotations"
        resources.ApplyResources(Me.rpQuotations, "rpQuotations")
        '
        'rpgQuotations
        '
        Me.rpgQuotations.AllowTextClipping = False
        Me.rpgQuotations.ItemLinks.Add(Me.bbiViewQuotation)
        Me.rpgQuotations.ItemLinks.Add(Me.bbiDeleteQuotations)
        Me.rpgQuotations.ItemLinks.Add(Me.bbiPrintQuotation)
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
        'gcQuotations
        '
        resources.ApplyResources(Me.gcQuotations, "gcQuotations")
        Me.gcQuotations.MainView = Me.gvQuotations
        Me.gcQuotations.MenuManager = Me.rcQuotations
        Me.gcQuotations.Name = "gcQuotations"
        Me.gcQuotations.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvQuotations})
        '
        'gvQuotations
        '
        Me.gvQuotations.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReference, Me.colEntryDate, Me.colAccountNumber, Me.colOriginCountry, Me.colOriginCity, Me.colDestinationCountry, Me.colDestinationCity, Me.colComments})
        Me.gvQuotations.GridControl = Me.gcQuotations
        Me.gvQuotations.Name = "gvQuotations"
        Me.gvQuotations.OptionsSelection.MultiSelect = True
        '
        'colReference
        '
        resources.ApplyResources(Me.colReference, "colReference")
        Me.colReference.FieldName = "Reference"
        Me.colReference.Name = "colReference"
        Me.colReference.OptionsColumn.AllowEdit = False
        Me.colReference.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colReference.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colEntryDate
        '
        resources.ApplyResources(Me.colEntryDate, "colEntryDate")
        Me.colEntryDate.FieldName = "EntryDateTime"
        Me.colEntryDate.Name = "colEntryDate"
        Me.colEntryDate.OptionsColumn.AllowEdit = False
        Me.colEntryDate.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colEntryDate.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colAccountNumber
        '
        resources.ApplyResources(Me.colAccountNumber, "colAccountNumber")
        Me.colAccountNumber.FieldName = "AccountNumber"
        Me.colAccountNumber.Name = "colAccountNumber"
        Me.colAccountNumber.OptionsColumn.AllowEdit = False
        Me.colAccountNumber.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colAccountNumber.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colOriginCountry
        '
        resources.ApplyResources(Me.colOriginCountry, "colOriginCountry")
        Me.colOriginCountry.FieldName = "OriginCountry"
        Me.colOriginCountry.Name = "colOriginCountry"
        Me.colOriginCountry.OptionsColumn.AllowEdit = False
        Me.colOriginCountry.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colOriginCountry.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colOriginCity
        '
        resources.ApplyResources(Me.colOriginCity, "colOriginCity")
        Me.colOriginCity.FieldName = "OriginCity"
        Me.colOriginCity.Name = "colOriginCity"
        Me.colOriginCity.OptionsColumn.AllowEdit = False
        Me.colOriginCity.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colOriginCity.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colDestinationCountry
        '
        resources.ApplyResources(Me.colDestinationCountry, "colDestinationCountry")
        Me.colDestinationCountry.FieldName = "DestinationCountry"
        Me.colDestinationCountry.Name = "colDestinationCountry"
        Me.colDestinationCountry.OptionsColumn.AllowEdit = False
        Me.colDestinationCountry.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colDestinationCountry.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colDestinationCity
        '
        resources.ApplyResources(Me.colDestinationCity, "colDestinationCity")
        Me.colDestinationCity.FieldName = "DestinationCity"
        Me.colDestinationCity.Name = "colDestinationCity"
        Me.colDestinationCity.OptionsColumn.AllowEdit = False
        Me.colDestinationCity.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colDestinationCity.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colComments
        '
        resources.ApplyResources(Me.colComments, "colComments")
        Me.colComments.FieldName = "Comments"
        Me.colComments.Name = "colComments"
        Me.colComments.OptionsColumn.AllowEdit = False
        Me.colComments.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colComments.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        '
        'frmQuotations
        '
        Me.Appearance.Options.UseTextOptions = True
        Me.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcQuotations)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcQuotations)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuotations"
        Me.Ribbon = Me.rcQuotations
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcQuotations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcQuotations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvQuotations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcQuotations As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpQuotations As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgQuotations As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiViewQuotation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteQuotations As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcQuotations As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvQuotations As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReference As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEntryDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAccountNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOriginCountry As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOriginCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDestinationCountry As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDestinationCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bbiPrintQuotation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colComments As DevExpress.XtraGrid.Columns.GridColumn
End Class
