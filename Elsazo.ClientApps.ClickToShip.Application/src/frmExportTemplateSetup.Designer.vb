<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportTemplateSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportTemplateSetup))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.gcTemplateMainInformation = New DevExpress.XtraEditors.GroupControl()
        Me.tlpMainInformation = New System.Windows.Forms.TableLayoutPanel()
        Me.lbExportOption = New System.Windows.Forms.Label()
        Me.lblTemplateName = New System.Windows.Forms.Label()
        Me.lblFileLocation = New System.Windows.Forms.Label()
        Me.txtTemplateName = New System.Windows.Forms.TextBox()
        Me.txtFileLocation = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.chkIncludeSerialRowNumber = New DevExpress.XtraEditors.CheckEdit()
        Me.tlpExportOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.rbExportAsExcel = New System.Windows.Forms.RadioButton()
        Me.rbExportAsCSV = New System.Windows.Forms.RadioButton()
        Me.gcDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpDetails = New System.Windows.Forms.TableLayoutPanel()
        Me.grdDetails = New DevExpress.XtraGrid.GridControl()
        Me.grdvDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colDisplayName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCategory = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSelected = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tlpOrderColumns = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOrderColumns = New DevExpress.XtraEditors.SimpleButton()
        Me.svdExportTemplate = New System.Windows.Forms.SaveFileDialog()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        Me.tlpMain.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        CType(Me.gcTemplateMainInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcTemplateMainInformation.SuspendLayout()
        Me.tlpMainInformation.SuspendLayout()
        CType(Me.chkIncludeSerialRowNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpExportOptions.SuspendLayout()
        CType(Me.gcDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDetails.SuspendLayout()
        Me.tlpDetails.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpOrderColumns.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.tlpButtons, 0, 2)
        Me.tlpMain.Controls.Add(Me.gcTemplateMainInformation, 0, 0)
        Me.tlpMain.Controls.Add(Me.gcDetails, 0, 1)
        Me.tlpMain.Name = "tlpMain"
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
        'gcTemplateMainInformation
        '
        Me.gcTemplateMainInformation.Controls.Add(Me.tlpMainInformation)
        resources.ApplyResources(Me.gcTemplateMainInformation, "gcTemplateMainInformation")
        Me.gcTemplateMainInformation.Name = "gcTemplateMainInformation"
        '
        'tlpMainInformation
        '
        resources.ApplyResources(Me.tlpMainInformation, "tlpMainInformation")
        Me.tlpMainInformation.Controls.Add(Me.lbExportOption, 0, 1)
        Me.tlpMainInformation.Controls.Add(Me.lblTemplateName, 0, 0)
        Me.tlpMainInformation.Controls.Add(Me.lblFileLocation, 0, 2)
        Me.tlpMainInformation.Controls.Add(Me.txtTemplateName, 1, 0)
        Me.tlpMainInformation.Controls.Add(Me.txtFileLocation, 1, 2)
        Me.tlpMainInformation.Controls.Add(Me.btnBrowse, 3, 2)
        Me.tlpMainInformation.Controls.Add(Me.chkIncludeSerialRowNumber, 1, 3)
        Me.tlpMainInformation.Controls.Add(Me.tlpExportOptions, 1, 1)
        Me.tlpMainInformation.Name = "tlpMainInformation"
        '
        'lbExportOption
        '
        resources.ApplyResources(Me.lbExportOption, "lbExportOption")
        Me.lbExportOption.Name = "lbExportOption"
        '
        'lblTemplateName
        '
        resources.ApplyResources(Me.lblTemplateName, "lblTemplateName")
        Me.lblTemplateName.Name = "lblTemplateName"
        '
        'lblFileLocation
        '
        resources.ApplyResources(Me.lblFileLocation, "lblFileLocation")
        Me.lblFileLocation.Name = "lblFileLocation"
        '
        'txtTemplateName
        '
        resources.ApplyResources(Me.txtTemplateName, "txtTemplateName")
        Me.txtTemplateName.Name = "txtTemplateName"
        Me.txtTemplateName.Tag = "1"
        '
        'txtFileLocation
        '
        resources.ApplyResources(Me.txtFileLocation, "txtFileLocation")
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.Tag = "1"
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        '
        'chkIncludeSerialRowNumber
        '
        resources.ApplyResources(Me.chkIncludeSerialRowNumber, "chkIncludeSerialRowNumber")
        Me.chkIncludeSerialRowNumber.Name = "chkIncludeSerialRowNumber"
        Me.chkIncludeSerialRowNumber.Properties.Caption = resources.GetString("chkIncludeSerialRowNumber.Properties.Caption")
        '
        'tlpExportOptions
        '
        resources.ApplyResources(Me.tlpExportOptions, "tlpExportOptions")
        Me.tlpExportOptions.Controls.Add(Me.rbExportAsExcel, 0, 0)
        Me.tlpExportOptions.Controls.Add(Me.rbExportAsCSV, 1, 0)
        Me.tlpExportOptions.Name = "tlpExportOptions"
        '
        'rbExportAsExcel
        '
        resources.ApplyResources(Me.rbExportAsExcel, "rbExportAsExcel")
        Me.rbExportAsExcel.Name = "rbExportAsExcel"
        Me.rbExportAsExcel.TabStop = True
        Me.rbExportAsExcel.UseVisualStyleBackColor = True
        '
        'rbExportAsCSV
        '
        resources.ApplyResources(Me.rbExportAsCSV, "rbExportAsCSV")
        Me.rbExportAsCSV.Name = "rbExportAsCSV"
        Me.rbExportAsCSV.TabStop = True
        Me.rbExportAsCSV.UseVisualStyleBackColor = True
        '
        'gcDetails
        '
        Me.gcDetails.Controls.Add(Me.tlpDetails)
        resources.ApplyResources(Me.gcDetails, "gcDetails")
        Me.gcDetails.Name = "gcDetails"
        '
        'tlpDetails
        '
        resources.ApplyResources(Me.tlpDetails, "tlpDetails")
        Me.tlpDetails.Controls.Add(Me.grdDetails, 0, 0)
        Me.tlpDetails.Controls.Add(Me.tlpOrderColumns, 0, 1)
        Me.tlpDetails.Name = "tlpDetails"
        '
        'grdDetails
        '
        resources.ApplyResources(Me.grdDetails, "grdDetails")
        Me.grdDetails.EmbeddedNavigator.Margin = CType(resources.GetObject("grdDetails.EmbeddedNavigator.Margin"), System.Windows.Forms.Padding)
        Me.grdDetails.MainView = Me.grdvDetails
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvDetails})
        '
        'grdvDetails
        '
        Me.grdvDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDisplayName, Me.colCategory, Me.colSelected})
        Me.grdvDetails.GridControl = Me.grdDetails
        Me.grdvDetails.Name = "grdvDetails"
        '
        'colDisplayName
        '
        resources.ApplyResources(Me.colDisplayName, "colDisplayName")
        Me.colDisplayName.FieldName = "DisplayName"
        Me.colDisplayName.Name = "colDisplayName"
        '
        'colCategory
        '
        resources.ApplyResources(Me.colCategory, "colCategory")
        Me.colCategory.FieldName = "Category"
        Me.colCategory.Name = "colCategory"
        '
        'colSelected
        '
        resources.ApplyResources(Me.colSelected, "colSelected")
        Me.colSelected.FieldName = "Selected"
        Me.colSelected.Name = "colSelected"
        '
        'tlpOrderColumns
        '
        resources.ApplyResources(Me.tlpOrderColumns, "tlpOrderColumns")
        Me.tlpOrderColumns.Controls.Add(Me.btnOrderColumns, 1, 0)
        Me.tlpOrderColumns.Name = "tlpOrderColumns"
        '
        'btnOrderColumns
        '
        resources.ApplyResources(Me.btnOrderColumns, "btnOrderColumns")
        Me.btnOrderColumns.Name = "btnOrderColumns"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmExportTemplateSetup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportTemplateSetup"
        Me.ShowInTaskbar = False
        Me.tlpMain.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.gcTemplateMainInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTemplateMainInformation.ResumeLayout(False)
        Me.tlpMainInformation.ResumeLayout(False)
        Me.tlpMainInformation.PerformLayout()
        CType(Me.chkIncludeSerialRowNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpExportOptions.ResumeLayout(False)
        Me.tlpExportOptions.PerformLayout()
        CType(Me.gcDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDetails.ResumeLayout(False)
        Me.tlpDetails.ResumeLayout(False)
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpOrderColumns.ResumeLayout(False)
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcTemplateMainInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpMainInformation As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTemplateName As System.Windows.Forms.Label
    Friend WithEvents lblFileLocation As System.Windows.Forms.Label
    Friend WithEvents txtTemplateName As System.Windows.Forms.TextBox
    Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents svdExportTemplate As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gcDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grdDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colDisplayName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCategory As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tlpButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Friend WithEvents tlpDetails As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpOrderColumns As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOrderColumns As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkIncludeSerialRowNumber As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tlpExportOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbExportAsExcel As System.Windows.Forms.RadioButton
    Friend WithEvents rbExportAsCSV As System.Windows.Forms.RadioButton
    Friend WithEvents lbExportOption As System.Windows.Forms.Label
End Class
