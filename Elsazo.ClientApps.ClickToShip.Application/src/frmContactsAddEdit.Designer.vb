<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactsAddEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContactsAddEdit))
        Me.rcContacts = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgContacts = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDepartment = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtExt = New System.Windows.Forms.TextBox()
        Me.lblExtension = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.cmbShprDept = New System.Windows.Forms.ComboBox()
        Me.lblTelephone = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.chkSetDefaultContact = New System.Windows.Forms.CheckBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.ValidationProvider1 = New ValidationProvider()
        CType(Me.rcContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcContacts
        '
        resources.ApplyResources(Me.rcContacts, "rcContacts")
        Me.rcContacts.ApplicationIcon = My.Resources.Resources.address_book_backup_32
        '
        '
        '
        Me.rcContacts.ExpandCollapseItem.Id = 0
        Me.rcContacts.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcContacts.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcContacts.MaxItemId = 2
        Me.rcContacts.Name = "rcContacts"
        Me.rcContacts.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcContacts.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        Me.rcContacts.ShowToolbarCustomizeItem = False
        Me.rcContacts.StatusBar = Me.RibbonStatusBar
        Me.rcContacts.Toolbar.ShowCustomizeItem = False
        '
        'bbiSave
        '
        resources.ApplyResources(Me.bbiSave, "bbiSave")
        Me.bbiSave.Id = 0
        Me.bbiSave.LargeGlyph = My.Resources.Resources.save_32
        Me.bbiSave.Name = "bbiSave"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgContacts})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgContacts
        '
        Me.rpgContacts.ItemLinks.Add(Me.bbiSave)
        Me.rpgContacts.ItemLinks.Add(Me.bbiCancel)
        Me.rpgContacts.Name = "rpgContacts"
        Me.rpgContacts.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgContacts, "rpgContacts")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcContacts
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpFields)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.lblDepartment, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtEmail, 1, 4)
        Me.tlpFields.Controls.Add(Me.txtExt, 4, 3)
        Me.tlpFields.Controls.Add(Me.lblExtension, 3, 3)
        Me.tlpFields.Controls.Add(Me.lblName, 0, 1)
        Me.tlpFields.Controls.Add(Me.lblTitle, 0, 2)
        Me.tlpFields.Controls.Add(Me.txtTel, 1, 3)
        Me.tlpFields.Controls.Add(Me.txtTitle, 1, 2)
        Me.tlpFields.Controls.Add(Me.cmbShprDept, 1, 0)
        Me.tlpFields.Controls.Add(Me.lblTelephone, 0, 3)
        Me.tlpFields.Controls.Add(Me.lblEmail, 0, 4)
        Me.tlpFields.Controls.Add(Me.chkSetDefaultContact, 1, 5)
        Me.tlpFields.Controls.Add(Me.txtName, 1, 1)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblDepartment
        '
        resources.ApplyResources(Me.lblDepartment, "lblDepartment")
        Me.lblDepartment.BackColor = System.Drawing.Color.Transparent
        Me.lblDepartment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDepartment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDepartment.Name = "lblDepartment"
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.tlpFields.SetColumnSpan(Me.txtEmail, 4)
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Tag = "128"
        '
        'txtExt
        '
        Me.txtExt.AcceptsReturn = True
        Me.txtExt.BackColor = System.Drawing.SystemColors.Window
        Me.txtExt.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtExt, "txtExt")
        Me.txtExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExt.Name = "txtExt"
        '
        'lblExtension
        '
        resources.ApplyResources(Me.lblExtension, "lblExtension")
        Me.lblExtension.BackColor = System.Drawing.Color.Transparent
        Me.lblExtension.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExtension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExtension.Name = "lblExtension"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Name = "lblName"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Name = "lblTitle"
        '
        'txtTel
        '
        Me.txtTel.AcceptsReturn = True
        Me.txtTel.BackColor = System.Drawing.SystemColors.Window
        Me.txtTel.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtTel, "txtTel")
        Me.txtTel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Tag = "257"
        '
        'txtTitle
        '
        Me.txtTitle.AcceptsReturn = True
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.tlpFields.SetColumnSpan(Me.txtTitle, 4)
        Me.txtTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTitle.Name = "txtTitle"
        '
        'cmbShprDept
        '
        Me.tlpFields.SetColumnSpan(Me.cmbShprDept, 4)
        Me.cmbShprDept.DisplayMember = "UniqueID"
        resources.ApplyResources(Me.cmbShprDept, "cmbShprDept")
        Me.cmbShprDept.FormattingEnabled = True
        Me.cmbShprDept.Name = "cmbShprDept"
        Me.cmbShprDept.ValueMember = "UniqueID"
        '
        'lblTelephone
        '
        resources.ApplyResources(Me.lblTelephone, "lblTelephone")
        Me.lblTelephone.BackColor = System.Drawing.Color.Transparent
        Me.lblTelephone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTelephone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTelephone.Name = "lblTelephone"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmail.Name = "lblEmail"
        '
        'chkSetDefaultContact
        '
        Me.chkSetDefaultContact.BackColor = System.Drawing.Color.Transparent
        Me.tlpFields.SetColumnSpan(Me.chkSetDefaultContact, 3)
        Me.chkSetDefaultContact.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.chkSetDefaultContact, "chkSetDefaultContact")
        Me.chkSetDefaultContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSetDefaultContact.Name = "chkSetDefaultContact"
        Me.chkSetDefaultContact.UseVisualStyleBackColor = False
        '
        'txtName
        '
        Me.tlpFields.SetColumnSpan(Me.txtName, 4)
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        Me.txtName.Tag = "1"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmContactsAddEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcContacts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContactsAddEdit"
        Me.Ribbon = Me.rcContacts
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcContacts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcContacts As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgContacts As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Public WithEvents lblExtension As Label
    Private WithEvents txtExt As TextBox
    Private WithEvents lblDepartment As Label
    Friend WithEvents cmbShprDept As ComboBox
    Private WithEvents lblName As Label
    Public WithEvents lblEmail As Label
    Private WithEvents txtTitle As TextBox
    Public WithEvents lblTitle As Label
    Private WithEvents lblTelephone As Label
    Private WithEvents txtTel As TextBox
    Friend WithEvents txtName As TextBox
    Private WithEvents txtEmail As TextBox
    Public WithEvents chkSetDefaultContact As CheckBox
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents tlpFields As TableLayoutPanel
End Class
