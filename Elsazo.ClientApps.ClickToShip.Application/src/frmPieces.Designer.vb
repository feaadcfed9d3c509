<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPieces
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPieces))
        Me.bsPieces = New System.Windows.Forms.BindingSource(Me.components)
        Me.tlpPieces = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpNotes = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNotesValue = New System.Windows.Forms.Label()
        Me.lblExampleValue = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lblExample = New System.Windows.Forms.Label()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.gcPieces = New DevExpress.XtraGrid.GridControl()
        Me.gvPieces = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPieces = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CellValue = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colLength = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWidth = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVolume = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrossWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVolumetricWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colChargeableWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.bsPieces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpPieces.SuspendLayout()
        Me.tlpNotes.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        CType(Me.gcPieces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvPieces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CellValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bsPieces
        '
        Me.bsPieces.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ItemRecord)
        '
        'tlpPieces
        '
        resources.ApplyResources(Me.tlpPieces, "tlpPieces")
        Me.tlpPieces.Controls.Add(Me.tlpNotes, 0, 1)
        Me.tlpPieces.Controls.Add(Me.tlpButtons, 0, 2)
        Me.tlpPieces.Controls.Add(Me.gcPieces, 0, 0)
        Me.tlpPieces.Name = "tlpPieces"
        '
        'tlpNotes
        '
        resources.ApplyResources(Me.tlpNotes, "tlpNotes")
        Me.tlpNotes.Controls.Add(Me.lblNotesValue, 1, 0)
        Me.tlpNotes.Controls.Add(Me.lblExampleValue, 0, 1)
        Me.tlpNotes.Controls.Add(Me.lblNotes, 0, 0)
        Me.tlpNotes.Controls.Add(Me.lblExample, 0, 1)
        Me.tlpNotes.Name = "tlpNotes"
        '
        'lblNotesValue
        '
        resources.ApplyResources(Me.lblNotesValue, "lblNotesValue")
        Me.lblNotesValue.BackColor = System.Drawing.Color.Transparent
        Me.lblNotesValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotesValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNotesValue.Name = "lblNotesValue"
        '
        'lblExampleValue
        '
        resources.ApplyResources(Me.lblExampleValue, "lblExampleValue")
        Me.lblExampleValue.BackColor = System.Drawing.Color.Transparent
        Me.lblExampleValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExampleValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExampleValue.Name = "lblExampleValue"
        '
        'lblNotes
        '
        resources.ApplyResources(Me.lblNotes, "lblNotes")
        Me.lblNotes.BackColor = System.Drawing.Color.Transparent
        Me.lblNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNotes.Name = "lblNotes"
        '
        'lblExample
        '
        resources.ApplyResources(Me.lblExample, "lblExample")
        Me.lblExample.BackColor = System.Drawing.Color.Transparent
        Me.lblExample.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblExample.Name = "lblExample"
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
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'gcPieces
        '
        Me.gcPieces.DataSource = Me.bsPieces
        resources.ApplyResources(Me.gcPieces, "gcPieces")
        Me.gcPieces.MainView = Me.gvPieces
        Me.gcPieces.Name = "gcPieces"
        Me.gcPieces.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CellValue})
        Me.gcPieces.UseEmbeddedNavigator = True
        Me.gcPieces.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvPieces})
        '
        'gvPieces
        '
        Me.gvPieces.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPieces, Me.colLength, Me.colWidth, Me.colHeight, Me.colVolume, Me.colGrossWeight, Me.colVolumetricWeight, Me.colChargeableWeight})
        Me.gvPieces.GridControl = Me.gcPieces
        Me.gvPieces.Name = "gvPieces"
        Me.gvPieces.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvPieces.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvPieces.OptionsCustomization.AllowColumnMoving = False
        Me.gvPieces.OptionsCustomization.AllowColumnResizing = False
        Me.gvPieces.OptionsCustomization.AllowFilter = False
        Me.gvPieces.OptionsCustomization.AllowGroup = False
        Me.gvPieces.OptionsCustomization.AllowSort = False
        Me.gvPieces.OptionsMenu.EnableColumnMenu = False
        Me.gvPieces.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvPieces.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.gvPieces.OptionsView.ShowFooter = True
        Me.gvPieces.OptionsView.ShowGroupPanel = False
        '
        'colPieces
        '
        Me.colPieces.ColumnEdit = Me.CellValue
        Me.colPieces.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colPieces.FieldName = "Pieces"
        Me.colPieces.Name = "colPieces"
        Me.colPieces.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(CType(resources.GetObject("colPieces.Summary"), DevExpress.Data.SummaryItemType))})
        resources.ApplyResources(Me.colPieces, "colPieces")
        '
        'CellValue
        '
        resources.ApplyResources(Me.CellValue, "CellValue")
        Me.CellValue.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CellValue.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CellValue.Mask.MaskType = CType(resources.GetObject("CellValue.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.CellValue.Name = "CellValue"
        '
        'colLength
        '
        Me.colLength.ColumnEdit = Me.CellValue
        Me.colLength.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colLength.FieldName = "Length"
        Me.colLength.Name = "colLength"
        resources.ApplyResources(Me.colLength, "colLength")
        '
        'colWidth
        '
        Me.colWidth.ColumnEdit = Me.CellValue
        Me.colWidth.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colWidth.FieldName = "Width"
        Me.colWidth.Name = "colWidth"
        resources.ApplyResources(Me.colWidth, "colWidth")
        '
        'colHeight
        '
        Me.colHeight.ColumnEdit = Me.CellValue
        Me.colHeight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colHeight.FieldName = "Height"
        Me.colHeight.Name = "colHeight"
        resources.ApplyResources(Me.colHeight, "colHeight")
        '
        'colVolume
        '
        Me.colVolume.FieldName = "Volume"
        Me.colVolume.Name = "colVolume"
        '
        'colGrossWeight
        '
        Me.colGrossWeight.ColumnEdit = Me.CellValue
        Me.colGrossWeight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colGrossWeight.FieldName = "GrossWeight"
        Me.colGrossWeight.Name = "colGrossWeight"
        Me.colGrossWeight.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(CType(resources.GetObject("colGrossWeight.Summary"), DevExpress.Data.SummaryItemType))})
        resources.ApplyResources(Me.colGrossWeight, "colGrossWeight")
        '
        'colVolumetricWeight
        '
        Me.colVolumetricWeight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colVolumetricWeight.FieldName = "VolumetricWeight"
        Me.colVolumetricWeight.Name = "colVolumetricWeight"
        Me.colVolumetricWeight.OptionsColumn.AllowEdit = False
        Me.colVolumetricWeight.OptionsColumn.ReadOnly = True
        Me.colVolumetricWeight.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(CType(resources.GetObject("colVolumetricWeight.Summary"), DevExpress.Data.SummaryItemType))})
        resources.ApplyResources(Me.colVolumetricWeight, "colVolumetricWeight")
        '
        'colChargeableWeight
        '
        Me.colChargeableWeight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colChargeableWeight.FieldName = "ChargeableWeight"
        Me.colChargeableWeight.Name = "colChargeableWeight"
        Me.colChargeableWeight.OptionsColumn.AllowEdit = False
        Me.colChargeableWeight.OptionsColumn.ReadOnly = True
        Me.colChargeableWeight.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(CType(resources.GetObject("colChargeableWeight.Summary"), DevExpress.Data.SummaryItemType))})
        resources.ApplyResources(Me.colChargeableWeight, "colChargeableWeight")
        '
        'frmPieces
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpPieces)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPieces"
        Me.ShowInTaskbar = False
        CType(Me.bsPieces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpPieces.ResumeLayout(False)
        Me.tlpNotes.ResumeLayout(False)
        Me.tlpNotes.PerformLayout()
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.gcPieces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvPieces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CellValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bsPieces As System.Windows.Forms.BindingSource
    Friend WithEvents tlpPieces As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcPieces As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPieces As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPieces As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLength As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWidth As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVolume As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrossWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVolumetricWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChargeableWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CellValue As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpNotes As System.Windows.Forms.TableLayoutPanel
    Public WithEvents lblNotesValue As System.Windows.Forms.Label
    Public WithEvents lblExampleValue As System.Windows.Forms.Label
    Public WithEvents lblNotes As System.Windows.Forms.Label
    Public WithEvents lblExample As System.Windows.Forms.Label
End Class
