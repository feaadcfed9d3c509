<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmQuotationsAdd
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuotationsAdd))
        Me.tlpQuotations = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpComments = New System.Windows.Forms.TableLayoutPanel()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.tlpQuotations.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        Me.tlpComments.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpQuotations
        '
        resources.ApplyResources(Me.tlpQuotations, "tlpQuotations")
        Me.tlpQuotations.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpQuotations.Controls.Add(Me.tlpComments, 0, 0)
        Me.tlpQuotations.Name = "tlpQuotations"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnCancel, 1, 0)
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'tlpComments
        '
        resources.ApplyResources(Me.tlpComments, "tlpComments")
        Me.tlpComments.Controls.Add(Me.lblComments, 0, 0)
        Me.tlpComments.Controls.Add(Me.txtComments, 1, 0)
        Me.tlpComments.Name = "tlpComments"
        '
        'lblComments
        '
        resources.ApplyResources(Me.lblComments, "lblComments")
        Me.lblComments.Name = "lblComments"
        '
        'txtComments
        '
        resources.ApplyResources(Me.txtComments, "txtComments")
        Me.txtComments.Name = "txtComments"
        '
        'frmQuotationsAdd
        '
        Me.AcceptButton = Me.btnSave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpQuotations)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuotationsAdd"
        Me.ShowInTaskbar = False
        Me.tlpQuotations.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        Me.tlpComments.ResumeLayout(False)
        Me.tlpComments.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpQuotations As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpComments As TableLayoutPanel
    Friend WithEvents lblComments As Label
    Friend WithEvents txtComments As TextBox
End Class
