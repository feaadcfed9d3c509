<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPiecesForRateCalculator
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPiecesForRateCalculator))
        Me.tlpPieces = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.gcPieces = New DevExpress.XtraGrid.GridControl()
        Me.bsItems = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvPieces = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPieces = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CellTextBox = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colLength = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWidth = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVolume = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrossWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVolumetricWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeableWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tlpUnits = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbWeightUnits = New System.Windows.Forms.ComboBox()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.tlpPieces.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        CType(Me.gcPieces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPieces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CellTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpUnits.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpPieces
        '
        resources.ApplyResources(Me.tlpPieces, "tlpPieces")
        Me.tlpPieces.Controls.Add(Me.tlpButtons, 0, 2)
        Me.tlpPieces.Controls.Add(Me.gcPieces, 0, 1)
        Me.tlpPieces.Controls.Add(Me.tlpUnits, 0, 0)
        Me.tlpPieces.Name = "tlpPieces"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnOK, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnCancel, 1, 0)
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'gcPieces
        '
        resources.ApplyResources(Me.gcPieces, "gcPieces")
        Me.gcPieces.DataSource = Me.bsItems
        '
        '
        '
        Me.gcPieces.EmbeddedNavigator.AccessibleDescription = resources.GetString("gcPieces.EmbeddedNavigator.AccessibleDescription")
        Me.gcPieces.EmbeddedNavigator.AccessibleName = resources.GetString("gcPieces.EmbeddedNavigator.AccessibleName")
        Me.gcPieces.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gcPieces.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gcPieces.EmbeddedNavigator.Anchor = CType(resources.GetObject("gcPieces.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gcPieces.EmbeddedNavigator.BackgroundImage = CType(resources.GetObject("gcPieces.EmbeddedNavigator.BackgroundImage"), System.Drawing.Image)
        Me.gcPieces.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gcPieces.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gcPieces.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gcPieces.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gcPieces.EmbeddedNavigator.MaximumSize = CType(resources.GetObject("gcPieces.EmbeddedNavigator.MaximumSize"), System.Drawing.Size)
        Me.gcPieces.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gcPieces.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gcPieces.EmbeddedNavigator.ToolTip = resources.GetString("gcPieces.EmbeddedNavigator.ToolTip")
        Me.gcPieces.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gcPieces.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gcPieces.EmbeddedNavigator.ToolTipTitle = resources.GetString("gcPieces.EmbeddedNavigator.ToolTipTitle")
        Me.gcPieces.MainView = Me.gvPieces
        Me.gcPieces.Name = "gcPieces"
        Me.gcPieces.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CellTextBox})
        Me.gcPieces.UseEmbeddedNavigator = True
        Me.gcPieces.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPieces})
        '
        'bsItems
        '
        Me.bsItems.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ItemRecord)
        '
        'gvPieces
        '
        resources.ApplyResources(Me.gvPieces, "gvPieces")
        Me.gvPieces.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPieces, Me.colLength, Me.colWidth, Me.colHeight, Me.colVolume, Me.colGrossWeight, Me.colVolumetricWeight, Me.colChargeableWeight})
        Me.gvPieces.GridControl = Me.gcPieces
        Me.gvPieces.Name = "gvPieces"
        Me.gvPieces.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvPieces.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvPieces.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvPieces.OptionsView.ShowFooter = True
        Me.gvPieces.OptionsView.ShowGroupPanel = False
        '
        'colPieces
        '
        resources.ApplyResources(Me.colPieces, "colPieces")
        Me.colPieces.ColumnEdit = Me.CellTextBox
        Me.colPieces.FieldName = "Pieces"
        Me.colPieces.Name = "colPieces"
        Me.colPieces.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(CType(resources.GetObject("colPieces.Summary"), DevExpress.Data.SummaryItemType))})
        '
        'CellTextBox
        '
        resources.ApplyResources(Me.CellTextBox, "CellTextBox")
        Me.CellTextBox.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CellTextBox.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CellTextBox.Mask.AutoComplete = CType(resources.GetObject("CellTextBox.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.CellTextBox.Mask.BeepOnError = CType(resources.GetObject("CellTextBox.Mask.BeepOnError"), Boolean)
        Me.CellTextBox.Mask.EditMask = resources.GetString("CellTextBox.Mask.EditMask")
        Me.CellTextBox.Mask.IgnoreMaskBlank = CType(resources.GetObject("CellTextBox.Mask.IgnoreMaskBlank"), Boolean)
        Me.CellTextBox.Mask.MaskType = CType(resources.GetObject("CellTextBox.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.CellTextBox.Mask.PlaceHolder = CType(resources.GetObject("CellTextBox.Mask.PlaceHolder"), Char)
        Me.CellTextBox.Mask.SaveLiteral = CType(resources.GetObject("CellTextBox.Mask.SaveLiteral"), Boolean)
        Me.CellTextBox.Mask.ShowPlaceHolders = CType(resources.GetObject("CellTextBox.Mask.ShowPlaceHolders"), Boolean)
        Me.CellTextBox.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("CellTextBox.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.CellTextBox.Name = "CellTextBox"
        '
        'colLength
        '
        resources.ApplyResources(Me.colLength, "colLength")
        Me.colLength.FieldName = "Length"
        Me.colLength.Name = "colLength"
        '
        'colWidth
        '
        resources.ApplyResources(Me.colWidth, "colWidth")
        Me.colWidth.FieldName = "Width"
        Me.colWidth.Name = "colWidth"
        '
        'colHeight
        '
        resources.ApplyResources(Me.colHeight, "colHeight")
        Me.colHeight.FieldName = "Height"
        Me.colHeight.Name = "colHeight"
        '
        'colVolume
        '
        resources.ApplyResources(Me.colVolume, "colVolume")
        Me.colVolume.FieldName = "Volume"
        Me.colVolume.Name = "colVolume"
        '
        'colGrossWeight
        '
        resources.ApplyResources(Me.colGrossWeight, "colGrossWeight")
        Me.colGrossWeight.FieldName = "GrossWeight"
        Me.colGrossWeight.Name = "colGrossWeight"
        Me.colGrossWeight.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(CType(resources.GetObject("colGrossWeight.Summary"), DevExpress.Data.SummaryItemType))})
        '
        'colVolumetricWeight
        '
        resources.ApplyResources(Me.colVolumetricWeight, "colVolumetricWeight")
        Me.colVolumetricWeight.FieldName = "VolumetricWeight"
        Me.colVolumetricWeight.Name = "colVolumetricWeight"
        '
        'colChargeableWeight
        '
        resources.ApplyResources(Me.colChargeableWeight, "colChargeableWeight")
        Me.colChargeableWeight.FieldName = "ChargeableWeight"
        Me.colChargeableWeight.Name = "colChargeableWeight"
        Me.colChargeableWeight.OptionsColumn.ReadOnly = True
        '
        'tlpUnits
        '
        resources.ApplyResources(Me.tlpUnits, "tlpUnits")
        Me.tlpUnits.Controls.Add(Me.cmbWeightUnits, 1, 0)
        Me.tlpUnits.Controls.Add(Me.lblUnit, 0, 0)
        Me.tlpUnits.Name = "tlpUnits"
        '
        'cmbWeightUnits
        '
        resources.ApplyResources(Me.cmbWeightUnits, "cmbWeightUnits")
        Me.cmbWeightUnits.BackColor = System.Drawing.Color.White
        Me.cmbWeightUnits.DisplayMember = "UnitName"
        Me.cmbWeightUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeightUnits.FormattingEnabled = True
        Me.cmbWeightUnits.Name = "cmbWeightUnits"
        Me.cmbWeightUnits.Tag = "1"
        Me.cmbWeightUnits.ValueMember = "UnitName"
        '
        'lblUnit
        '
        resources.ApplyResources(Me.lblUnit, "lblUnit")
        Me.lblUnit.Name = "lblUnit"
        '
        'frmPiecesForRateCalculator
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpPieces)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPiecesForRateCalculator"
        Me.ShowInTaskbar = False
        Me.tlpPieces.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.gcPieces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPieces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CellTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpUnits.ResumeLayout(False)
        Me.tlpUnits.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpPieces As TableLayoutPanel
    Friend WithEvents bsItems As BindingSource
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcPieces As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPieces As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPieces As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CellTextBox As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colLength As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWidth As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVolume As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrossWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVolumetricWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChargeableWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tlpUnits As TableLayoutPanel
    Friend WithEvents cmbWeightUnits As ComboBox
    Friend WithEvents lblUnit As Label
End Class
