<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOfflineStockRangeImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOfflineStockRangeImport))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRequest = New System.Windows.Forms.Label()
        Me.txtRequest = New System.Windows.Forms.TextBox()
        Me.ValidationProvider1 = New ValidationProvider()
        Me.tlpMain.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpMain.Controls.Add(Me.tlpFields, 0, 0)
        Me.ValidationProvider1.SetError(Me.tlpMain, resources.GetString("tlpMain.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.tlpMain, CType(resources.GetObject("tlpMain.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.tlpMain, CType(resources.GetObject("tlpMain.IconPadding"), Integer))
        Me.tlpMain.Name = "tlpMain"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnOK, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnCancel, 1, 0)
        Me.ValidationProvider1.SetError(Me.tlpButtons, resources.GetString("tlpButtons.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.tlpButtons, CType(resources.GetObject("tlpButtons.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.tlpButtons, CType(resources.GetObject("tlpButtons.IconPadding"), Integer))
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.ValidationProvider1.SetError(Me.btnOK, resources.GetString("btnOK.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.btnOK, CType(resources.GetObject("btnOK.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.btnOK, CType(resources.GetObject("btnOK.IconPadding"), Integer))
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ValidationProvider1.SetError(Me.btnCancel, resources.GetString("btnCancel.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.btnCancel, CType(resources.GetObject("btnCancel.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.btnCancel, CType(resources.GetObject("btnCancel.IconPadding"), Integer))
        Me.btnCancel.Name = "btnCancel"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.lblRequest, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtRequest, 1, 0)
        Me.ValidationProvider1.SetError(Me.tlpFields, resources.GetString("tlpFields.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.tlpFields, CType(resources.GetObject("tlpFields.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.tlpFields, CType(resources.GetObject("tlpFields.IconPadding"), Integer))
        Me.tlpFields.Name = "tlpFields"
        '
        'lblRequest
        '
        resources.ApplyResources(Me.lblRequest, "lblRequest")
        Me.ValidationProvider1.SetError(Me.lblRequest, resources.GetString("lblRequest.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.lblRequest, CType(resources.GetObject("lblRequest.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.lblRequest, CType(resources.GetObject("lblRequest.IconPadding"), Integer))
        Me.lblRequest.Name = "lblRequest"
        '
        'txtRequest
        '
        resources.ApplyResources(Me.txtRequest, "txtRequest")
        Me.ValidationProvider1.SetError(Me.txtRequest, resources.GetString("txtRequest.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.txtRequest, CType(resources.GetObject("txtRequest.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.txtRequest, CType(resources.GetObject("txtRequest.IconPadding"), Integer))
        Me.txtRequest.Name = "txtRequest"
        Me.txtRequest.Tag = "1"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ValidationProvider1, "ValidationProvider1")
        '
        'frmOfflineStockRangeImport
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOfflineStockRangeImport"
        Me.ShowInTaskbar = False
        Me.tlpMain.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpFields As TableLayoutPanel
    Friend WithEvents lblRequest As Label
    Friend WithEvents txtRequest As TextBox
    Friend WithEvents ValidationProvider1 As ValidationProvider
End Class
