<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdditionalProperties_JO
    Inherits frmAdditionalPropertiesBase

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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdditionalProperties_JO))
		Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
		Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
		Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
		Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
		Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
		Me.lblNote = New System.Windows.Forms.Label()
		Me.txtConsigneeTaxID = New System.Windows.Forms.TextBox()
		Me.lblReceiverTaxID = New System.Windows.Forms.Label()
		Me.tlpMain.SuspendLayout()
		Me.tlpButtons.SuspendLayout()
		Me.tlpFields.SuspendLayout()
		Me.SuspendLayout()
		'
		'tlpMain
		'
		resources.ApplyResources(Me.tlpMain, "tlpMain")
		Me.tlpMain.Controls.Add(Me.tlpButtons, 0, 1)
		Me.tlpMain.Controls.Add(Me.tlpFields, 0, 0)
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
		Me.btnCancel.CausesValidation = False
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		resources.ApplyResources(Me.btnCancel, "btnCancel")
		Me.btnCancel.Name = "btnCancel"
		'
		'tlpFields
		'
		resources.ApplyResources(Me.tlpFields, "tlpFields")
		Me.tlpFields.Controls.Add(Me.lblNote, 0, 0)
		Me.tlpFields.Controls.Add(Me.txtConsigneeTaxID, 1, 1)
		Me.tlpFields.Controls.Add(Me.lblReceiverTaxID, 0, 1)
		Me.tlpFields.Name = "tlpFields"
		'
		'lblNote
		'
		resources.ApplyResources(Me.lblNote, "lblNote")
		Me.tlpFields.SetColumnSpan(Me.lblNote, 2)
		Me.lblNote.Name = "lblNote"
		'
		'txtConsigneeTaxID
		'
		resources.ApplyResources(Me.txtConsigneeTaxID, "txtConsigneeTaxID")
		Me.txtConsigneeTaxID.Name = "txtConsigneeTaxID"
		Me.txtConsigneeTaxID.Tag = ""
		'
		'lblReceiverTaxID
		'
		resources.ApplyResources(Me.lblReceiverTaxID, "lblReceiverTaxID")
		Me.lblReceiverTaxID.Name = "lblReceiverTaxID"
		'
		'frmAdditionalProperties_JO
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.tlpMain)
		Me.Name = "frmAdditionalProperties_JO"
		Me.tlpMain.ResumeLayout(False)
		Me.tlpButtons.ResumeLayout(False)
		Me.tlpFields.ResumeLayout(False)
		Me.tlpFields.PerformLayout()
		Me.ResumeLayout(False)

End Sub
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents tlpFields As TableLayoutPanel
    Friend WithEvents txtConsigneeTaxID As TextBox
    Friend WithEvents lblReceiverTaxID As Label
	Friend WithEvents lblNote As Label
End Class
