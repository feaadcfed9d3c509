Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShipmentValidationErrors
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShipmentValidationErrors))
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.txtValidationErrors = New System.Windows.Forms.TextBox()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpFields.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.txtValidationErrors, 0, 0)
        Me.tlpFields.Controls.Add(Me.btnClose, 0, 1)
        Me.tlpFields.Name = "tlpFields"
        '
        'txtValidationErrors
        '
        Me.txtValidationErrors.BackColor = System.Drawing.Color.White
        Me.txtValidationErrors.CausesValidation = False
        resources.ApplyResources(Me.txtValidationErrors, "txtValidationErrors")
        Me.txtValidationErrors.Name = "txtValidationErrors"
        Me.txtValidationErrors.ReadOnly = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'frmShipmentValidationErrors
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.tlpFields)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShipmentValidationErrors"
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtValidationErrors As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
End Class
