Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaseCallDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaseCallDialog))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pbProgress = New System.Windows.Forms.PictureBox()
        Me.txtProgress = New System.Windows.Forms.TextBox()
        Me.bgMain = New System.ComponentModel.BackgroundWorker()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnReportError = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.pbProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'pbProgress
        '
        resources.ApplyResources(Me.pbProgress, "pbProgress")
        Me.pbProgress.Image = My.Resources.Resources.Loader2
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.TabStop = False
        '
        'txtProgress
        '
        resources.ApplyResources(Me.txtProgress, "txtProgress")
        Me.txtProgress.Name = "txtProgress"
        Me.txtProgress.ReadOnly = True
        '
        'bgMain
        '
        Me.bgMain.WorkerReportsProgress = True
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.tlpFields, 1, 0)
        Me.tlpMain.Controls.Add(Me.pbProgress, 0, 0)
        Me.tlpMain.Name = "tlpMain"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.tlpButtons, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblTitle, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtProgress, 0, 1)
        Me.tlpFields.Name = "tlpFields"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnOK, 1, 0)
        Me.tlpButtons.Controls.Add(Me.btnReportError, 0, 0)
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnReportError
        '
        resources.ApplyResources(Me.btnReportError, "btnReportError")
        Me.btnReportError.Name = "btnReportError"
        '
        'frmBaseCallDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBaseCallDialog"
        Me.ShowInTaskbar = False
        CType(Me.pbProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.tlpButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pbProgress As System.Windows.Forms.PictureBox
    Friend WithEvents txtProgress As TextBox
    Friend WithEvents bgMain As BackgroundWorker
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents tlpFields As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnReportError As DevExpress.XtraEditors.SimpleButton
End Class
