<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabasePath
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabasePath))
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.tlpInputFields = New System.Windows.Forms.TableLayoutPanel()
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.txtDBLocation = New System.Windows.Forms.TextBox()
        Me.lblDBLocation = New System.Windows.Forms.Label()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        Me.fbdLocation = New System.Windows.Forms.FolderBrowserDialog()
        Me.tlpFields.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        Me.tlpInputFields.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpFields.Controls.Add(Me.tlpInputFields, 0, 0)
        Me.ValidationProvider1.SetError(Me.tlpFields, resources.GetString("tlpFields.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.tlpFields, CType(resources.GetObject("tlpFields.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.tlpFields, CType(resources.GetObject("tlpFields.IconPadding"), Integer))
        Me.tlpFields.Name = "tlpFields"
        '
        'tlpButtons
        '
        resources.ApplyResources(Me.tlpButtons, "tlpButtons")
        Me.tlpButtons.Controls.Add(Me.btnSave, 0, 0)
        Me.tlpButtons.Controls.Add(Me.btnCancel, 1, 0)
        Me.ValidationProvider1.SetError(Me.tlpButtons, resources.GetString("tlpButtons.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.tlpButtons, CType(resources.GetObject("tlpButtons.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.tlpButtons, CType(resources.GetObject("tlpButtons.IconPadding"), Integer))
        Me.tlpButtons.Name = "tlpButtons"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.ValidationProvider1.SetError(Me.btnSave, resources.GetString("btnSave.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.btnSave, CType(resources.GetObject("btnSave.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.btnSave, CType(resources.GetObject("btnSave.IconPadding"), Integer))
        Me.btnSave.Name = "btnSave"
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
        'tlpInputFields
        '
        resources.ApplyResources(Me.tlpInputFields, "tlpInputFields")
        Me.tlpInputFields.Controls.Add(Me.btnBrowse, 4, 1)
        Me.tlpInputFields.Controls.Add(Me.txtDBLocation, 0, 1)
        Me.tlpInputFields.Controls.Add(Me.lblDBLocation, 0, 0)
        Me.ValidationProvider1.SetError(Me.tlpInputFields, resources.GetString("tlpInputFields.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.tlpInputFields, CType(resources.GetObject("tlpInputFields.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.tlpInputFields, CType(resources.GetObject("tlpInputFields.IconPadding"), Integer))
        Me.tlpInputFields.Name = "tlpInputFields"
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ValidationProvider1.SetError(Me.btnBrowse, resources.GetString("btnBrowse.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.btnBrowse, CType(resources.GetObject("btnBrowse.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.btnBrowse, CType(resources.GetObject("btnBrowse.IconPadding"), Integer))
        Me.btnBrowse.Name = "btnBrowse"
        '
        'txtDBLocation
        '
        resources.ApplyResources(Me.txtDBLocation, "txtDBLocation")
        Me.tlpInputFields.SetColumnSpan(Me.txtDBLocation, 2)
        Me.ValidationProvider1.SetError(Me.txtDBLocation, resources.GetString("txtDBLocation.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.txtDBLocation, CType(resources.GetObject("txtDBLocation.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.txtDBLocation, CType(resources.GetObject("txtDBLocation.IconPadding"), Integer))
        Me.txtDBLocation.Name = "txtDBLocation"
        Me.txtDBLocation.Tag = "1"
        '
        'lblDBLocation
        '
        resources.ApplyResources(Me.lblDBLocation, "lblDBLocation")
        Me.ValidationProvider1.SetError(Me.lblDBLocation, resources.GetString("lblDBLocation.Error"))
        Me.ValidationProvider1.SetIconAlignment(Me.lblDBLocation, CType(resources.GetObject("lblDBLocation.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.ValidationProvider1.SetIconPadding(Me.lblDBLocation, CType(resources.GetObject("lblDBLocation.IconPadding"), Integer))
        Me.lblDBLocation.Name = "lblDBLocation"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ValidationProvider1, "ValidationProvider1")
        '
        'fbdLocation
        '
        resources.ApplyResources(Me.fbdLocation, "fbdLocation")
        '
        'frmDatabasePath
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpFields)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatabasePath"
        Me.ShowInTaskbar = False
        Me.tlpFields.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        Me.tlpInputFields.ResumeLayout(False)
        Me.tlpInputFields.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpFields As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlpInputFields As TableLayoutPanel
    Friend WithEvents lblDBLocation As Label
    Friend WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDBLocation As TextBox
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents fbdLocation As FolderBrowserDialog
End Class
