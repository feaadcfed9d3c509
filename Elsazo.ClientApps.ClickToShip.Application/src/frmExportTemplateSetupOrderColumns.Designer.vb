<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportTemplateSetupOrderColumns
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportTemplateSetupOrderColumns))
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMoveDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMoveUp = New DevExpress.XtraEditors.SimpleButton()
        Me.grdColumns = New DevExpress.XtraGrid.GridControl()
        Me.grdvColumns = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colCategory = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDisplayName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOrder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tlpMain.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpMain.Controls.Add(Me.grdColumns, 0, 0)
        Me.tlpMain.Name = "tlpMain"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnCancel, 3, 0)
        Me.tlpButtons.Controls.Add(Me.btnOK, 2, 0)
        Me.tlpButtons.Controls.Add(Me.btnMoveDown, 1, 0)
        Me.tlpButtons.Controls.Add(Me.btnMoveUp, 0, 0)
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnMoveDown
        '
        resources.ApplyResources(Me.btnMoveDown, "btnMoveDown")
        Me.btnMoveDown.Name = "btnMoveDown"
        '
        'btnMoveUp
        '
        resources.ApplyResources(Me.btnMoveUp, "btnMoveUp")
        Me.btnMoveUp.Name = "btnMoveUp"
        '
        'grdColumns
        '
        resources.ApplyResources(Me.grdColumns, "grdColumns")
        Me.grdColumns.EmbeddedNavigator.Margin = CType(resources.GetObject("grdColumns.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdColumns.MainView = Me.grdvColumns
        Me.grdColumns.Name = "grdColumns"
        Me.grdColumns.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvColumns})
        '
        'grdvColumns
        '
        Me.grdvColumns.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCategory, Me.colDisplayName, Me.colOrder})
        Me.grdvColumns.GridControl = Me.grdColumns
        Me.grdvColumns.Name = "grdvColumns"
        Me.grdvColumns.OptionsView.ShowGroupPanel = False
        '
        'colCategory
        '
        resources.ApplyResources(Me.colCategory, "colCategory")
        Me.colCategory.FieldName = "Category"
        Me.colCategory.Name = "colCategory"
        Me.colCategory.OptionsColumn.AllowEdit = False
        Me.colCategory.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colDisplayName
        '
        resources.ApplyResources(Me.colDisplayName, "colDisplayName")
        Me.colDisplayName.FieldName = "DisplayName"
        Me.colDisplayName.Name = "colDisplayName"
        Me.colDisplayName.OptionsColumn.AllowEdit = False
        Me.colDisplayName.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        '
        'colOrder
        '
        resources.ApplyResources(Me.colOrder, "colOrder")
        Me.colOrder.FieldName = "Order"
        Me.colOrder.Name = "colOrder"
        Me.colOrder.OptionsColumn.AllowEdit = False
        Me.colOrder.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        '
        'frmExportTemplateSetupOrderColumns
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportTemplateSetupOrderColumns"
        Me.ShowInTaskbar = False
        Me.tlpMain.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMoveDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMoveUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdColumns As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvColumns As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCategory As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDisplayName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOrder As DevExpress.XtraGrid.Columns.GridColumn
End Class
