<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickupDefaults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPickupDefaults))
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.rcPickupDefaults = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgPickupDefaults = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.dtpAvailableUntil = New System.Windows.Forms.DateTimePicker()
        Me.cmbDefaultPickupLocation = New System.Windows.Forms.ComboBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.txtZipCode = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.cmbVehicles = New System.Windows.Forms.ComboBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblDefaultPickupLocation = New System.Windows.Forms.Label()
        Me.lblAvaiableUntil = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.cmbCountries = New System.Windows.Forms.ComboBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.lblVehicles = New System.Windows.Forms.Label()
        Me.dtpPreferredTime = New System.Windows.Forms.DateTimePicker()
        Me.lblMobile = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cmbAccounts = New System.Windows.Forms.ComboBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblPreferredTime = New System.Windows.Forms.Label()
        Me.txtAddressLine2 = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.txtAddressLine1 = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcPickupDefaults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcPickupDefaults
        '
        'rcPickupDefaults
        '
        resources.ApplyResources(Me.rcPickupDefaults, "rcPickupDefaults")
        Me.rcPickupDefaults.ApplicationIcon = My.Resources.Resources.pickup_defaults_32
        '
        '
        '
        Me.rcPickupDefaults.ExpandCollapseItem.Id = 0
        Me.rcPickupDefaults.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcPickupDefaults.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcPickupDefaults.MaxItemId = 2
        Me.rcPickupDefaults.Name = "rcPickupDefaults"
        Me.rcPickupDefaults.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcPickupDefaults.ShowToolbarCustomizeItem = False
        Me.rcPickupDefaults.StatusBar = Me.RibbonStatusBar
        Me.rcPickupDefaults.Toolbar.ShowCustomizeItem = False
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
        Me.rpSave.Appearance.Options.UseTextOptions = True
        Me.rpSave.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.None
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgPickupDefaults})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgPickupDefaults
        '
        Me.rpgPickupDefaults.ItemLinks.Add(Me.bbiSave)
        Me.rpgPickupDefaults.ItemLinks.Add(Me.bbiCancel)
        Me.rpgPickupDefaults.Name = "rpgPickupDefaults"
        Me.rpgPickupDefaults.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgPickupDefaults, "rpgPickupDefaults")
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
        Me.tlpFields.Controls.Add(Me.lblAccount, 0, 0)
        Me.tlpFields.Controls.Add(Me.dtpAvailableUntil, 4, 10)
        Me.tlpFields.Controls.Add(Me.cmbDefaultPickupLocation, 4, 9)
        Me.tlpFields.Controls.Add(Me.lblContact, 0, 1)
        Me.tlpFields.Controls.Add(Me.txtZipCode, 4, 8)
        Me.tlpFields.Controls.Add(Me.txtState, 4, 7)
        Me.tlpFields.Controls.Add(Me.cmbVehicles, 1, 9)
        Me.tlpFields.Controls.Add(Me.lblPhone, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblDefaultPickupLocation, 3, 9)
        Me.tlpFields.Controls.Add(Me.lblAvaiableUntil, 3, 10)
        Me.tlpFields.Controls.Add(Me.lblZip, 3, 8)
        Me.tlpFields.Controls.Add(Me.lblState, 3, 7)
        Me.tlpFields.Controls.Add(Me.cmbCountries, 1, 7)
        Me.tlpFields.Controls.Add(Me.txtCity, 1, 8)
        Me.tlpFields.Controls.Add(Me.lblVehicles, 0, 9)
        Me.tlpFields.Controls.Add(Me.dtpPreferredTime, 1, 10)
        Me.tlpFields.Controls.Add(Me.lblMobile, 0, 3)
        Me.tlpFields.Controls.Add(Me.txtCompany, 4, 0)
        Me.tlpFields.Controls.Add(Me.lblCompany, 3, 0)
        Me.tlpFields.Controls.Add(Me.lblCountry, 0, 7)
        Me.tlpFields.Controls.Add(Me.cmbAccounts, 1, 0)
        Me.tlpFields.Controls.Add(Me.txtEmail, 1, 4)
        Me.tlpFields.Controls.Add(Me.lblCity, 0, 8)
        Me.tlpFields.Controls.Add(Me.lblPreferredTime, 0, 10)
        Me.tlpFields.Controls.Add(Me.txtAddressLine2, 1, 6)
        Me.tlpFields.Controls.Add(Me.lblEmail, 0, 4)
        Me.tlpFields.Controls.Add(Me.txtMobile, 1, 3)
        Me.tlpFields.Controls.Add(Me.txtAddressLine1, 1, 5)
        Me.tlpFields.Controls.Add(Me.lblAddress, 0, 5)
        Me.tlpFields.Controls.Add(Me.txtContact, 1, 1)
        Me.tlpFields.Controls.Add(Me.txtPhone, 1, 2)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblAccount
        '
        resources.ApplyResources(Me.lblAccount, "lblAccount")
        Me.lblAccount.BackColor = System.Drawing.Color.Transparent
        Me.lblAccount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccount.Name = "lblAccount"
        '
        'dtpAvailableUntil
        '
        resources.ApplyResources(Me.dtpAvailableUntil, "dtpAvailableUntil")
        Me.dtpAvailableUntil.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAvailableUntil.Name = "dtpAvailableUntil"
        Me.dtpAvailableUntil.ShowUpDown = True
        '
        'cmbDefaultPickupLocation
        '
        Me.cmbDefaultPickupLocation.DisplayMember = "Location_Name"
        resources.ApplyResources(Me.cmbDefaultPickupLocation, "cmbDefaultPickupLocation")
        Me.cmbDefaultPickupLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultPickupLocation.FormattingEnabled = True
        Me.cmbDefaultPickupLocation.Name = "cmbDefaultPickupLocation"
        Me.cmbDefaultPickupLocation.Tag = "1"
        Me.cmbDefaultPickupLocation.ValueMember = "Location_Name"
        '
        'lblContact
        '
        resources.ApplyResources(Me.lblContact, "lblContact")
        Me.lblContact.BackColor = System.Drawing.Color.Transparent
        Me.lblContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Tag = ""
        '
        'txtZipCode
        '
        Me.txtZipCode.AcceptsReturn = True
        Me.txtZipCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtZipCode.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtZipCode, "txtZipCode")
        Me.txtZipCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.Tag = "Waybill"
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Name = "txtState"
        Me.txtState.Tag = "Waybill"
        '
        'cmbVehicles
        '
        Me.cmbVehicles.DisplayMember = "ID"
        resources.ApplyResources(Me.cmbVehicles, "cmbVehicles")
        Me.cmbVehicles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVehicles.FormattingEnabled = True
        Me.cmbVehicles.Name = "cmbVehicles"
        Me.cmbVehicles.Tag = "1"
        Me.cmbVehicles.ValueMember = "ID"
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Name = "lblPhone"
        '
        'lblDefaultPickupLocation
        '
        resources.ApplyResources(Me.lblDefaultPickupLocation, "lblDefaultPickupLocation")
        Me.lblDefaultPickupLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblDefaultPickupLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDefaultPickupLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefaultPickupLocation.Name = "lblDefaultPickupLocation"
        '
        'lblAvaiableUntil
        '
        resources.ApplyResources(Me.lblAvaiableUntil, "lblAvaiableUntil")
        Me.lblAvaiableUntil.BackColor = System.Drawing.Color.Transparent
        Me.lblAvaiableUntil.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAvaiableUntil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAvaiableUntil.Name = "lblAvaiableUntil"
        '
        'lblZip
        '
        resources.ApplyResources(Me.lblZip, "lblZip")
        Me.lblZip.BackColor = System.Drawing.Color.Transparent
        Me.lblZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZip.Name = "lblZip"
        '
        'lblState
        '
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.BackColor = System.Drawing.Color.Transparent
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Name = "lblState"
        '
        'cmbCountries
        '
        Me.cmbCountries.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbCountries.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountries.DisplayMember = "Id"
        resources.ApplyResources(Me.cmbCountries, "cmbCountries")
        Me.cmbCountries.FormattingEnabled = True
        Me.cmbCountries.Name = "cmbCountries"
        Me.cmbCountries.Tag = "1"
        Me.cmbCountries.ValueMember = "Id"
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Tag = "1"
        '
        'lblVehicles
        '
        resources.ApplyResources(Me.lblVehicles, "lblVehicles")
        Me.lblVehicles.BackColor = System.Drawing.Color.Transparent
        Me.lblVehicles.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVehicles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVehicles.Name = "lblVehicles"
        '
        'dtpPreferredTime
        '
        resources.ApplyResources(Me.dtpPreferredTime, "dtpPreferredTime")
        Me.dtpPreferredTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPreferredTime.Name = "dtpPreferredTime"
        Me.dtpPreferredTime.ShowUpDown = True
        '
        'lblMobile
        '
        resources.ApplyResources(Me.lblMobile, "lblMobile")
        Me.lblMobile.BackColor = System.Drawing.Color.Transparent
        Me.lblMobile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMobile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMobile.Name = "lblMobile"
        '
        'txtCompany
        '
        resources.ApplyResources(Me.txtCompany, "txtCompany")
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Tag = "1"
        '
        'lblCompany
        '
        resources.ApplyResources(Me.lblCompany, "lblCompany")
        Me.lblCompany.BackColor = System.Drawing.Color.Transparent
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompany.Name = "lblCompany"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCountry.Name = "lblCountry"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbAccounts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbAccounts.DisplayMember = "Number"
        resources.ApplyResources(Me.cmbAccounts, "cmbAccounts")
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.FormattingEnabled = True
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Tag = "1"
        Me.cmbAccounts.ValueMember = "Number"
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
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.BackColor = System.Drawing.Color.Transparent
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Name = "lblCity"
        '
        'lblPreferredTime
        '
        resources.ApplyResources(Me.lblPreferredTime, "lblPreferredTime")
        Me.lblPreferredTime.BackColor = System.Drawing.Color.Transparent
        Me.lblPreferredTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPreferredTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPreferredTime.Name = "lblPreferredTime"
        '
        'txtAddressLine2
        '
        Me.tlpFields.SetColumnSpan(Me.txtAddressLine2, 4)
        resources.ApplyResources(Me.txtAddressLine2, "txtAddressLine2")
        Me.txtAddressLine2.Name = "txtAddressLine2"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmail.Name = "lblEmail"
        '
        'txtMobile
        '
        Me.txtMobile.AcceptsReturn = True
        Me.txtMobile.BackColor = System.Drawing.SystemColors.Window
        Me.tlpFields.SetColumnSpan(Me.txtMobile, 4)
        Me.txtMobile.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtMobile, "txtMobile")
        Me.txtMobile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Tag = ""
        '
        'txtAddressLine1
        '
        Me.tlpFields.SetColumnSpan(Me.txtAddressLine1, 4)
        resources.ApplyResources(Me.txtAddressLine1, "txtAddressLine1")
        Me.txtAddressLine1.Name = "txtAddressLine1"
        Me.txtAddressLine1.Tag = "1"
        '
        'lblAddress
        '
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress.Name = "lblAddress"
        '
        'txtContact
        '
        Me.tlpFields.SetColumnSpan(Me.txtContact, 4)
        resources.ApplyResources(Me.txtContact, "txtContact")
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Tag = "1"
        '
        'txtPhone
        '
        Me.txtPhone.AcceptsReturn = True
        Me.txtPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tlpFields.SetColumnSpan(Me.txtPhone, 4)
        Me.txtPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtPhone, "txtPhone")
        Me.txtPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Tag = "1"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmPickupDefaults
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcPickupDefaults)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickupDefaults"
        Me.Ribbon = Me.rcPickupDefaults
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcPickupDefaults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents rcPickupDefaults As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgPickupDefaults As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Friend WithEvents cmbDefaultPickupLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVehicles As System.Windows.Forms.ComboBox
    Public WithEvents lblVehicles As System.Windows.Forms.Label
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Public WithEvents lblCompany As System.Windows.Forms.Label
    Private WithEvents txtEmail As System.Windows.Forms.TextBox
    Private WithEvents txtMobile As System.Windows.Forms.TextBox
    Public WithEvents lblEmail As System.Windows.Forms.Label
    Public WithEvents lblMobile As System.Windows.Forms.Label
    Public WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtAddressLine2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbCountries As System.Windows.Forms.ComboBox
    Friend WithEvents txtAddressLine1 As System.Windows.Forms.TextBox
    Private WithEvents txtState As System.Windows.Forms.TextBox
    Public WithEvents lblContact As System.Windows.Forms.Label
    Public WithEvents lblCountry As System.Windows.Forms.Label
    Private WithEvents txtCity As System.Windows.Forms.TextBox
    Private WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Public WithEvents lblState As System.Windows.Forms.Label
    Private WithEvents lblPhone As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Private WithEvents txtPhone As System.Windows.Forms.TextBox
    Public WithEvents lblAddress As System.Windows.Forms.Label
    Public WithEvents lblZip As System.Windows.Forms.Label
    Public WithEvents lblDefaultPickupLocation As System.Windows.Forms.Label
    Public WithEvents dtpPreferredTime As System.Windows.Forms.DateTimePicker
    Public WithEvents lblPreferredTime As System.Windows.Forms.Label
    Public WithEvents dtpAvailableUntil As System.Windows.Forms.DateTimePicker
    Public WithEvents lblAvaiableUntil As System.Windows.Forms.Label
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
End Class
