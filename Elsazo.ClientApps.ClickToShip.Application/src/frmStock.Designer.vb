Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStock))
        Me.tlpStock = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.gcStockRanges = New DevExpress.XtraGrid.GridControl()
        Me.gvStockRanges = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colAccountNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CellValue = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colProductGroup = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tlpStock.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        CType(Me.gcStockRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStockRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CellValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpStock
        '
        resources.ApplyResources(Me.tlpStock, "tlpStock")
        Me.tlpStock.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpStock.Controls.Add(Me.gcStockRanges, 0, 0)
        Me.tlpStock.Name = "tlpStock"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnCancel, 1, 0)
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'gcStockRanges
        '
        resources.ApplyResources(Me.gcStockRanges, "gcStockRanges")
        Me.gcStockRanges.MainView = Me.gvStockRanges
        Me.gcStockRanges.Name = "gcStockRanges"
        Me.gcStockRanges.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CellValue})
        Me.gcStockRanges.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStockRanges})
        '
        'gvStockRanges
        '
        Me.gvStockRanges.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colAccountNumber, Me.colProductGroup, Me.colCount, Me.colType})
        Me.gvStockRanges.GridControl = Me.gcStockRanges
        Me.gvStockRanges.Name = "gvStockRanges"
        Me.gvStockRanges.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvStockRanges.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.gvStockRanges.OptionsBehavior.Editable = False
        Me.gvStockRanges.OptionsCustomization.AllowColumnMoving = False
        Me.gvStockRanges.OptionsCustomization.AllowColumnResizing = False
        Me.gvStockRanges.OptionsCustomization.AllowFilter = False
        Me.gvStockRanges.OptionsCustomization.AllowGroup = False
        Me.gvStockRanges.OptionsCustomization.AllowSort = False
        Me.gvStockRanges.OptionsMenu.EnableColumnMenu = False
        Me.gvStockRanges.OptionsMenu.EnableFooterMenu = False
        Me.gvStockRanges.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvStockRanges.OptionsView.ShowGroupPanel = False
        '
        'colAccountNumber
        '
        resources.ApplyResources(Me.colAccountNumber, "colAccountNumber")
        Me.colAccountNumber.ColumnEdit = Me.CellValue
        Me.colAccountNumber.FieldName = "AccountNumber"
        Me.colAccountNumber.Name = "colAccountNumber"
        Me.colAccountNumber.OptionsColumn.AllowEdit = False
        '
        'CellValue
        '
        resources.ApplyResources(Me.CellValue, "CellValue")
        Me.CellValue.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CellValue.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.CellValue.Mask.MaskType = CType(resources.GetObject("CellValue.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.CellValue.Name = "CellValue"
        '
        'colProductGroup
        '
        resources.ApplyResources(Me.colProductGroup, "colProductGroup")
        Me.colProductGroup.ColumnEdit = Me.CellValue
        Me.colProductGroup.FieldName = "ProductGroup"
        Me.colProductGroup.Name = "colProductGroup"
        Me.colProductGroup.OptionsColumn.AllowEdit = False
        '
        'colCount
        '
        resources.ApplyResources(Me.colCount, "colCount")
        Me.colCount.ColumnEdit = Me.CellValue
        Me.colCount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colCount.FieldName = "Count"
        Me.colCount.Name = "colCount"
        Me.colCount.OptionsColumn.AllowEdit = False
        '
        'colType
        '
        resources.ApplyResources(Me.colType, "colType")
        Me.colType.ColumnEdit = Me.CellValue
        Me.colType.FieldName = "Type"
        Me.colType.Name = "colType"
        Me.colType.OptionsColumn.AllowEdit = False
        '
        'frmStock
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpStock)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStock"
        Me.ShowInTaskbar = False
        Me.tlpStock.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.gcStockRanges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStockRanges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CellValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpStock As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcStockRanges As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvStockRanges As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAccountNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CellValue As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colProductGroup As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
End Class
