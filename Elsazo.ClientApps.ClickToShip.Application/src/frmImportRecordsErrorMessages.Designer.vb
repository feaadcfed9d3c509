<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportRecordsErrorMessages
    Inherits DevExpress.XtraEditors.XtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportRecordsErrorMessages))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.grdErrors = New DevExpress.XtraGrid.GridControl()
        Me.grdvErrors = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFieldName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colErrorMessage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpMain.SuspendLayout()
        CType(Me.grdErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.grdErrors, 0, 0)
        Me.tlpMain.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpMain.Name = "tlpMain"
        '
        'grdErrors
        '
        resources.ApplyResources(Me.grdErrors, "grdErrors")
        GridLevelNode1.RelationName = "Waybills"
        Me.grdErrors.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grdErrors.MainView = Me.grdvErrors
        Me.grdErrors.Name = "grdErrors"
        Me.grdErrors.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvErrors})
        '
        'grdvErrors
        '
        Me.grdvErrors.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFieldName, Me.colErrorMessage})
        Me.grdvErrors.GridControl = Me.grdErrors
        Me.grdvErrors.Name = "grdvErrors"
        Me.grdvErrors.OptionsBehavior.AutoExpandAllGroups = True
        Me.grdvErrors.OptionsCustomization.AllowColumnMoving = False
        Me.grdvErrors.OptionsCustomization.AllowFilter = False
        Me.grdvErrors.OptionsCustomization.AllowGroup = False
        Me.grdvErrors.OptionsFilter.AllowFilterEditor = False
        Me.grdvErrors.OptionsMenu.EnableColumnMenu = False
        Me.grdvErrors.OptionsMenu.EnableFooterMenu = False
        Me.grdvErrors.OptionsMenu.EnableGroupPanelMenu = False
        '
        'colFieldName
        '
        resources.ApplyResources(Me.colFieldName, "colFieldName")
        Me.colFieldName.FieldName = "FieldName"
        Me.colFieldName.Name = "colFieldName"
        Me.colFieldName.OptionsColumn.AllowEdit = False
        '
        'colErrorMessage
        '
        resources.ApplyResources(Me.colErrorMessage, "colErrorMessage")
        Me.colErrorMessage.FieldName = "ErrorMessage"
        Me.colErrorMessage.Name = "colErrorMessage"
        Me.colErrorMessage.OptionsColumn.AllowEdit = False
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
        'frmImportRecordsErrorMessages
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportRecordsErrorMessages"
        Me.ShowInTaskbar = False
        Me.tlpMain.ResumeLayout(False)
        CType(Me.grdErrors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvErrors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Private WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Private WithEvents grdErrors As DevExpress.XtraGrid.GridControl
    Private WithEvents grdvErrors As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents colFieldName As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colErrorMessage As DevExpress.XtraGrid.Columns.GridColumn
End Class
