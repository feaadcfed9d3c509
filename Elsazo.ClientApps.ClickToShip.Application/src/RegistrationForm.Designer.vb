<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistrationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrationForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.PictureBox250 = New System.Windows.Forms.PictureBox()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.wcRegistration = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.tlpPage1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRegistrationNote = New System.Windows.Forms.Label()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cmbLanguages = New System.Windows.Forms.ComboBox()
        Me.wzpCompany = New DevExpress.XtraWizard.WizardPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblCompanyNote = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.txtUniShprAddress1 = New System.Windows.Forms.TextBox()
        Me.AddressBookRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.lblTelephone = New System.Windows.Forms.Label()
        Me.lblAccountPin = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblZipCode = New System.Windows.Forms.Label()
        Me.txtShprAccountNo = New System.Windows.Forms.TextBox()
        Me.SystemSettingRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtPINCode = New System.Windows.Forms.TextBox()
        Me.txtUniShprCompName = New System.Windows.Forms.TextBox()
        Me.txtShprState = New System.Windows.Forms.TextBox()
        Me.txtShprTelNo = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cmbshpiCountry = New System.Windows.Forms.ComboBox()
        Me.CountryRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblCity = New System.Windows.Forms.Label()
        Me.txtShprZip = New System.Windows.Forms.TextBox()
        Me.txtShprCity = New System.Windows.Forms.TextBox()
        Me.wzpFinal = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSettingName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSettingValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.wzpContact = New DevExpress.XtraWizard.WizardPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblContactNote = New System.Windows.Forms.Label()
        Me.txtContactTitle = New System.Windows.Forms.TextBox()
        Me.DepartmentContactRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblCellPhone = New System.Windows.Forms.Label()
        Me.lblDepartment = New System.Windows.Forms.Label()
        Me.lblContactName = New System.Windows.Forms.Label()
        Me.lblOfficeExtension = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblContactTelephone = New System.Windows.Forms.Label()
        Me.txtContactDept = New System.Windows.Forms.TextBox()
        Me.txtUniContactName = New System.Windows.Forms.TextBox()
        Me.txtContactTelExt = New System.Windows.Forms.TextBox()
        Me.txtContactMobile = New System.Windows.Forms.TextBox()
        Me.txtContactemail = New System.Windows.Forms.TextBox()
        Me.txtContactTelNo = New System.Windows.Forms.TextBox()
        Me.wzpPickup = New DevExpress.XtraWizard.WizardPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PickupRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblPickupNote = New System.Windows.Forms.Label()
        Me.lblPickupCellPhone = New System.Windows.Forms.Label()
        Me.lblPickupContactName = New System.Windows.Forms.Label()
        Me.lblPickupClosingTime = New System.Windows.Forms.Label()
        Me.lblPickupCity = New System.Windows.Forms.Label()
        Me.lblPickupPreferredTime = New System.Windows.Forms.Label()
        Me.lblPickupAddress = New System.Windows.Forms.Label()
        Me.lblPickupZipCode = New System.Windows.Forms.Label()
        Me.lblPickupState = New System.Windows.Forms.Label()
        Me.lblPickupTelephone = New System.Windows.Forms.Label()
        Me.lblPickupLocation = New System.Windows.Forms.Label()
        Me.txtUniPkupContactName = New System.Windows.Forms.TextBox()
        Me.txtPkupCity = New System.Windows.Forms.TextBox()
        Me.txtUniPkupAddLine1 = New System.Windows.Forms.TextBox()
        Me.txtPkupZip = New System.Windows.Forms.TextBox()
        Me.txtpkupState = New System.Windows.Forms.TextBox()
        Me.txtPkupTelNo = New System.Windows.Forms.TextBox()
        Me.cmbPkupArea = New System.Windows.Forms.ComboBox()
        Me.dtpPkupTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpPkupCloseTime = New System.Windows.Forms.DateTimePicker()
        Me.wzpShipment = New DevExpress.XtraWizard.WizardPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblShipmentNote = New System.Windows.Forms.Label()
        Me.lblWeight = New System.Windows.Forms.Label()
        Me.txtRegWieght = New System.Windows.Forms.TextBox()
        Me.lblWeightUnit = New System.Windows.Forms.Label()
        Me.cmbExpWBForms = New System.Windows.Forms.ComboBox()
        Me.cmbRegWgtUnit = New System.Windows.Forms.ComboBox()
        Me.cmbPayMethod = New System.Windows.Forms.ComboBox()
        Me.PaymentMethodRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.lblContent = New System.Windows.Forms.Label()
        Me.cmbDefaultContent = New System.Windows.Forms.ComboBox()
        Me.CommodityListRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmbregCurrency = New System.Windows.Forms.ComboBox()
        Me.CurrencyRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblDefaultCurrency = New System.Windows.Forms.Label()
        Me.lblWaybillForm = New System.Windows.Forms.Label()
        Me.lblWaybillPrinter = New System.Windows.Forms.Label()
        Me.lblManifestPrinter = New System.Windows.Forms.Label()
        Me.lblManifestForm = New System.Windows.Forms.Label()
        Me.cmbWaybillPrinter = New System.Windows.Forms.ComboBox()
        Me.cmbManifestPrinter = New System.Windows.Forms.ComboBox()
        Me.cmbManifestForm = New System.Windows.Forms.ComboBox()
        Me.wzpProxy = New DevExpress.XtraWizard.WizardPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblConnectivityNote = New System.Windows.Forms.Label()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.rdDefaultProxy = New System.Windows.Forms.RadioButton()
        Me.rdSpecificProxy = New System.Windows.Forms.RadioButton()
        Me.txtProxyServer = New System.Windows.Forms.TextBox()
        Me.rdDontUseProxy = New System.Windows.Forms.RadioButton()
        Me.lblProxyNote = New System.Windows.Forms.Label()
        Me.txtWebServiceURL = New System.Windows.Forms.TextBox()
        Me.chkUseSecureConnection = New System.Windows.Forms.CheckBox()
        Me.btnTestConnection = New DevExpress.XtraEditors.SimpleButton()
        Me.UserRecordBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox250, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wcRegistration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wcRegistration.SuspendLayout()
        Me.WelcomeWizardPage1.SuspendLayout()
        Me.tlpPage1.SuspendLayout()
        Me.wzpCompany.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressBookRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemSettingRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzpFinal.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzpContact.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DepartmentContactRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzpPickup.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PickupRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzpShipment.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.PaymentMethodRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommodityListRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzpProxy.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.UserRecordBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox11, "PictureBox11")
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox12, "PictureBox12")
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox13, "PictureBox13")
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox14, "PictureBox14")
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox15, "PictureBox15")
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox16, "PictureBox16")
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox17, "PictureBox17")
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox18, "PictureBox18")
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox19, "PictureBox19")
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox20, "PictureBox20")
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox21, "PictureBox21")
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.TabStop = False
        '
        'PictureBox25
        '
        Me.PictureBox25.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox25, "PictureBox25")
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.TabStop = False
        '
        'PictureBox250
        '
        Me.PictureBox250.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox250, "PictureBox250")
        Me.PictureBox250.Name = "PictureBox250"
        Me.PictureBox250.TabStop = False
        '
        'PictureBox26
        '
        Me.PictureBox26.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox26, "PictureBox26")
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.TabStop = False
        '
        'PictureBox22
        '
        resources.ApplyResources(Me.PictureBox22, "PictureBox22")
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox23, "PictureBox23")
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.TabStop = False
        '
        'PictureBox24
        '
        Me.PictureBox24.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox24, "PictureBox24")
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.TabStop = False
        '
        'wcRegistration
        '
        Me.wcRegistration.CausesValidation = False
        Me.wcRegistration.Controls.Add(Me.WelcomeWizardPage1)
        Me.wcRegistration.Controls.Add(Me.wzpCompany)
        Me.wcRegistration.Controls.Add(Me.wzpFinal)
        Me.wcRegistration.Controls.Add(Me.wzpContact)
        Me.wcRegistration.Controls.Add(Me.wzpPickup)
        Me.wcRegistration.Controls.Add(Me.wzpShipment)
        Me.wcRegistration.Controls.Add(Me.wzpProxy)
        resources.ApplyResources(Me.wcRegistration, "wcRegistration")
        Me.wcRegistration.Name = "wcRegistration"
        Me.wcRegistration.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.wzpCompany, Me.wzpContact, Me.wzpPickup, Me.wzpShipment, Me.wzpProxy, Me.wzpFinal})
        Me.wcRegistration.WizardStyle = DevExpress.XtraWizard.WizardStyle.WizardAero
        '
        'WelcomeWizardPage1
        '
        Me.WelcomeWizardPage1.Controls.Add(Me.tlpPage1)
        resources.ApplyResources(Me.WelcomeWizardPage1, "WelcomeWizardPage1")
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        '
        'tlpPage1
        '
        resources.ApplyResources(Me.tlpPage1, "tlpPage1")
        Me.tlpPage1.Controls.Add(Me.PictureBox24, 1, 1)
        Me.tlpPage1.Controls.Add(Me.lblRegistrationNote, 0, 0)
        Me.tlpPage1.Controls.Add(Me.lblLanguage, 0, 1)
        Me.tlpPage1.Controls.Add(Me.cmbLanguages, 2, 1)
        Me.tlpPage1.Name = "tlpPage1"
        '
        'lblRegistrationNote
        '
        Me.lblRegistrationNote.BackColor = System.Drawing.Color.Transparent
        Me.tlpPage1.SetColumnSpan(Me.lblRegistrationNote, 4)
        Me.lblRegistrationNote.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblRegistrationNote, "lblRegistrationNote")
        Me.lblRegistrationNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRegistrationNote.Name = "lblRegistrationNote"
        '
        'lblLanguage
        '
        resources.ApplyResources(Me.lblLanguage, "lblLanguage")
        Me.lblLanguage.Name = "lblLanguage"
        '
        'cmbLanguages
        '
        resources.ApplyResources(Me.cmbLanguages, "cmbLanguages")
        Me.cmbLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguages.FormattingEnabled = True
        Me.cmbLanguages.Name = "cmbLanguages"
        '
        'wzpCompany
        '
        Me.wzpCompany.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.wzpCompany, "wzpCompany")
        Me.wzpCompany.Name = "wzpCompany"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox2, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCompanyNote, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox3, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUniShprAddress1, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox4, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAddress, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox5, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox6, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox7, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAccountNumber, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTelephone, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAccountPin, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCompanyName, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblState, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblZipCode, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtShprAccountNo, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPINCode, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUniShprCompName, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtShprState, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtShprTelNo, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCountry, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbshpiCountry, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCity, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtShprZip, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtShprCity, 2, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'lblCompanyNote
        '
        Me.lblCompanyNote.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblCompanyNote, 4)
        Me.lblCompanyNote.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblCompanyNote, "lblCompanyNote")
        Me.lblCompanyNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyNote.Name = "lblCompanyNote"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'txtUniShprAddress1
        '
        Me.txtUniShprAddress1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.AddressBookRecordBindingSource, "Address_Line_1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtUniShprAddress1, "txtUniShprAddress1")
        Me.txtUniShprAddress1.Name = "txtUniShprAddress1"
        Me.txtUniShprAddress1.Tag = "1"
        '
        'AddressBookRecordBindingSource
        '
        Me.AddressBookRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.AddressBookRecord)
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress.Name = "lblAddress"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.Green_Arrow_Right_16_n_p
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountNumber.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblAccountNumber, "lblAccountNumber")
        Me.lblAccountNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccountNumber.Name = "lblAccountNumber"
        '
        'lblTelephone
        '
        Me.lblTelephone.BackColor = System.Drawing.Color.Transparent
        Me.lblTelephone.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblTelephone, "lblTelephone")
        Me.lblTelephone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTelephone.Name = "lblTelephone"
        '
        'lblAccountPin
        '
        Me.lblAccountPin.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountPin.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblAccountPin, "lblAccountPin")
        Me.lblAccountPin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccountPin.Name = "lblAccountPin"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.BackColor = System.Drawing.Color.Transparent
        Me.lblCompanyName.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblCompanyName, "lblCompanyName")
        Me.lblCompanyName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyName.Name = "lblCompanyName"
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.Transparent
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Name = "lblState"
        '
        'lblZipCode
        '
        Me.lblZipCode.BackColor = System.Drawing.Color.Transparent
        Me.lblZipCode.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblZipCode, "lblZipCode")
        Me.lblZipCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZipCode.Name = "lblZipCode"
        '
        'txtShprAccountNo
        '
        Me.txtShprAccountNo.AcceptsReturn = True
        Me.txtShprAccountNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtShprAccountNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShprAccountNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SystemSettingRecordBindingSource, "Customer_AcctNo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShprAccountNo, "txtShprAccountNo")
        Me.txtShprAccountNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShprAccountNo.Name = "txtShprAccountNo"
        Me.txtShprAccountNo.Tag = "1"
        '
        'SystemSettingRecordBindingSource
        '
        Me.SystemSettingRecordBindingSource.AllowNew = False
        Me.SystemSettingRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.SystemSettingRecord)
        '
        'txtPINCode
        '
        Me.txtPINCode.AcceptsReturn = True
        Me.txtPINCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPINCode.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtPINCode, "txtPINCode")
        Me.txtPINCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPINCode.Name = "txtPINCode"
        Me.txtPINCode.Tag = "1"
        '
        'txtUniShprCompName
        '
        Me.txtUniShprCompName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.AddressBookRecordBindingSource, "Company_Name", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtUniShprCompName, "txtUniShprCompName")
        Me.txtUniShprCompName.Name = "txtUniShprCompName"
        Me.txtUniShprCompName.Tag = "1"
        '
        'txtShprState
        '
        Me.txtShprState.AcceptsReturn = True
        Me.txtShprState.BackColor = System.Drawing.SystemColors.Window
        Me.txtShprState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShprState.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.AddressBookRecordBindingSource, "State", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShprState, "txtShprState")
        Me.txtShprState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShprState.Name = "txtShprState"
        '
        'txtShprTelNo
        '
        Me.txtShprTelNo.AcceptsReturn = True
        Me.txtShprTelNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtShprTelNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShprTelNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.AddressBookRecordBindingSource, "Tel_No", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShprTelNo, "txtShprTelNo")
        Me.txtShprTelNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShprTelNo.Name = "txtShprTelNo"
        Me.txtShprTelNo.Tag = "257"
        '
        'lblCountry
        '
        Me.lblCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblCountry.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCountry.Name = "lblCountry"
        '
        'cmbshpiCountry
        '
        Me.cmbshpiCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbshpiCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbshpiCountry.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.AddressBookRecordBindingSource, "Country_Code", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbshpiCountry.DataSource = Me.CountryRecordBindingSource
        Me.cmbshpiCountry.DisplayMember = "Country_Name"
        resources.ApplyResources(Me.cmbshpiCountry, "cmbshpiCountry")
        Me.cmbshpiCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbshpiCountry.FormattingEnabled = True
        Me.cmbshpiCountry.Name = "cmbshpiCountry"
        Me.cmbshpiCountry.Tag = "1"
        Me.cmbshpiCountry.ValueMember = "ID"
        '
        'CountryRecordBindingSource
        '
        Me.CountryRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CountryRecord)
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.Color.Transparent
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Name = "lblCity"
        '
        'txtShprZip
        '
        Me.txtShprZip.AcceptsReturn = True
        Me.txtShprZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtShprZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShprZip.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.AddressBookRecordBindingSource, "Post_Code", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShprZip, "txtShprZip")
        Me.txtShprZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShprZip.Name = "txtShprZip"
        Me.txtShprZip.Tag = ""
        '
        'txtShprCity
        '
        Me.txtShprCity.AcceptsReturn = True
        Me.txtShprCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtShprCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtShprCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtShprCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShprCity.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.AddressBookRecordBindingSource, "City", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtShprCity, "txtShprCity")
        Me.txtShprCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShprCity.Name = "txtShprCity"
        Me.txtShprCity.Tag = "1"
        '
        'wzpFinal
        '
        Me.wzpFinal.Controls.Add(Me.GridControl1)
        resources.ApplyResources(Me.wzpFinal, "wzpFinal")
        Me.wzpFinal.Name = "wzpFinal"
        '
        'GridControl1
        '
        resources.ApplyResources(Me.GridControl1, "GridControl1")
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.ActiveFilterEnabled = False
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSettingName, Me.colSettingValue})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsCustomization.AllowColumnMoving = False
        Me.GridView1.OptionsCustomization.AllowFilter = False
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridView1.OptionsCustomization.AllowSort = False
        Me.GridView1.OptionsFilter.AllowColumnMRUFilterList = False
        Me.GridView1.OptionsFilter.AllowFilterEditor = False
        Me.GridView1.OptionsFilter.AllowMRUFilterList = False
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.GridView1.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colSettingName
        '
        resources.ApplyResources(Me.colSettingName, "colSettingName")
        Me.colSettingName.FieldName = "SettingName"
        Me.colSettingName.Name = "colSettingName"
        '
        'colSettingValue
        '
        resources.ApplyResources(Me.colSettingValue, "colSettingValue")
        Me.colSettingValue.FieldName = "SettingValue"
        Me.colSettingValue.Name = "colSettingValue"
        '
        'wzpContact
        '
        Me.wzpContact.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.wzpContact, "wzpContact")
        Me.wzpContact.Name = "wzpContact"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox9, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblContactNote, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox8, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContactTitle, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblEmail, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCellPhone, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDepartment, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblContactName, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblOfficeExtension, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTitle, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblContactTelephone, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContactDept, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtUniContactName, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContactTelExt, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContactMobile, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContactemail, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtContactTelNo, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox23, 1, 7)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'lblContactNote
        '
        Me.lblContactNote.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblContactNote, 4)
        Me.lblContactNote.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblContactNote, "lblContactNote")
        Me.lblContactNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactNote.Name = "lblContactNote"
        '
        'txtContactTitle
        '
        Me.txtContactTitle.AcceptsReturn = True
        Me.txtContactTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DepartmentContactRecordBindingSource, "Dept_ContactTitle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtContactTitle, "txtContactTitle")
        Me.txtContactTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactTitle.Name = "txtContactTitle"
        Me.txtContactTitle.Tag = ""
        '
        'DepartmentContactRecordBindingSource
        '
        Me.DepartmentContactRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.DepartmentContactRecord)
        '
        'lblEmail
        '
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmail.Name = "lblEmail"
        '
        'lblCellPhone
        '
        Me.lblCellPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblCellPhone.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblCellPhone, "lblCellPhone")
        Me.lblCellPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCellPhone.Name = "lblCellPhone"
        '
        'lblDepartment
        '
        Me.lblDepartment.BackColor = System.Drawing.Color.Transparent
        Me.lblDepartment.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblDepartment, "lblDepartment")
        Me.lblDepartment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDepartment.Name = "lblDepartment"
        '
        'lblContactName
        '
        Me.lblContactName.BackColor = System.Drawing.Color.Transparent
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblContactName, "lblContactName")
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Name = "lblContactName"
        '
        'lblOfficeExtension
        '
        Me.lblOfficeExtension.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficeExtension.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblOfficeExtension, "lblOfficeExtension")
        Me.lblOfficeExtension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOfficeExtension.Name = "lblOfficeExtension"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Name = "lblTitle"
        '
        'lblContactTelephone
        '
        Me.lblContactTelephone.BackColor = System.Drawing.Color.Transparent
        Me.lblContactTelephone.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblContactTelephone, "lblContactTelephone")
        Me.lblContactTelephone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactTelephone.Name = "lblContactTelephone"
        '
        'txtContactDept
        '
        Me.txtContactDept.AcceptsReturn = True
        Me.txtContactDept.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactDept.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactDept.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DepartmentContactRecordBindingSource, "Dept_Name", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtContactDept, "txtContactDept")
        Me.txtContactDept.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactDept.Name = "txtContactDept"
        '
        'txtUniContactName
        '
        Me.txtUniContactName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DepartmentContactRecordBindingSource, "Dept_ContactName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtUniContactName, "txtUniContactName")
        Me.txtUniContactName.Name = "txtUniContactName"
        Me.txtUniContactName.Tag = "1"
        '
        'txtContactTelExt
        '
        Me.txtContactTelExt.AcceptsReturn = True
        Me.txtContactTelExt.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactTelExt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactTelExt.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DepartmentContactRecordBindingSource, "Dept_ContactExtension", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtContactTelExt, "txtContactTelExt")
        Me.txtContactTelExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactTelExt.Name = "txtContactTelExt"
        '
        'txtContactMobile
        '
        Me.txtContactMobile.AcceptsReturn = True
        Me.txtContactMobile.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactMobile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactMobile.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DepartmentContactRecordBindingSource, "Dept_ContactMobile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtContactMobile, "txtContactMobile")
        Me.txtContactMobile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactMobile.Name = "txtContactMobile"
        Me.txtContactMobile.Tag = "256"
        '
        'txtContactemail
        '
        Me.txtContactemail.AcceptsReturn = True
        Me.txtContactemail.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactemail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactemail.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DepartmentContactRecordBindingSource, "Dept_ContactEmail", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtContactemail, "txtContactemail")
        Me.txtContactemail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactemail.Name = "txtContactemail"
        Me.txtContactemail.Tag = "129"
        '
        'txtContactTelNo
        '
        Me.txtContactTelNo.AcceptsReturn = True
        Me.txtContactTelNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactTelNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactTelNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.DepartmentContactRecordBindingSource, "Dept_ContactPhone", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtContactTelNo, "txtContactTelNo")
        Me.txtContactTelNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactTelNo.Name = "txtContactTelNo"
        Me.txtContactTelNo.Tag = "257"
        '
        'wzpPickup
        '
        Me.wzpPickup.Controls.Add(Me.TableLayoutPanel3)
        resources.ApplyResources(Me.wzpPickup, "wzpPickup")
        Me.wzpPickup.Name = "wzpPickup"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox1, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupNote, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupCellPhone, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox10, 1, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox11, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox12, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox13, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox14, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox15, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox16, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupContactName, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupClosingTime, 0, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupCity, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupPreferredTime, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupAddress, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupZipCode, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupState, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupTelephone, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.lblPickupLocation, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.txtUniPkupContactName, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPkupCity, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtUniPkupAddLine1, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPkupZip, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.txtpkupState, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.txtPkupTelNo, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbPkupArea, 2, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpPkupTime, 2, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpPkupCloseTime, 2, 10)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PickupRecordBindingSource, "Pickup_Mobile", True))
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Tag = "256"
        '
        'PickupRecordBindingSource
        '
        Me.PickupRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.PickupRecord)
        '
        'lblPickupNote
        '
        Me.lblPickupNote.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.SetColumnSpan(Me.lblPickupNote, 4)
        Me.lblPickupNote.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupNote, "lblPickupNote")
        Me.lblPickupNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupNote.Name = "lblPickupNote"
        '
        'lblPickupCellPhone
        '
        Me.lblPickupCellPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupCellPhone.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupCellPhone, "lblPickupCellPhone")
        Me.lblPickupCellPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupCellPhone.Name = "lblPickupCellPhone"
        '
        'lblPickupContactName
        '
        Me.lblPickupContactName.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupContactName.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupContactName, "lblPickupContactName")
        Me.lblPickupContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupContactName.Name = "lblPickupContactName"
        '
        'lblPickupClosingTime
        '
        Me.lblPickupClosingTime.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupClosingTime.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupClosingTime, "lblPickupClosingTime")
        Me.lblPickupClosingTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupClosingTime.Name = "lblPickupClosingTime"
        '
        'lblPickupCity
        '
        Me.lblPickupCity.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupCity.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupCity, "lblPickupCity")
        Me.lblPickupCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupCity.Name = "lblPickupCity"
        '
        'lblPickupPreferredTime
        '
        Me.lblPickupPreferredTime.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupPreferredTime.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupPreferredTime, "lblPickupPreferredTime")
        Me.lblPickupPreferredTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupPreferredTime.Name = "lblPickupPreferredTime"
        '
        'lblPickupAddress
        '
        Me.lblPickupAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupAddress.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupAddress, "lblPickupAddress")
        Me.lblPickupAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupAddress.Name = "lblPickupAddress"
        '
        'lblPickupZipCode
        '
        Me.lblPickupZipCode.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupZipCode.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupZipCode, "lblPickupZipCode")
        Me.lblPickupZipCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupZipCode.Name = "lblPickupZipCode"
        '
        'lblPickupState
        '
        Me.lblPickupState.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupState.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupState, "lblPickupState")
        Me.lblPickupState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupState.Name = "lblPickupState"
        '
        'lblPickupTelephone
        '
        Me.lblPickupTelephone.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupTelephone.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupTelephone, "lblPickupTelephone")
        Me.lblPickupTelephone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupTelephone.Name = "lblPickupTelephone"
        '
        'lblPickupLocation
        '
        Me.lblPickupLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblPickupLocation.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPickupLocation, "lblPickupLocation")
        Me.lblPickupLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupLocation.Name = "lblPickupLocation"
        '
        'txtUniPkupContactName
        '
        Me.txtUniPkupContactName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PickupRecordBindingSource, "Pickup_Contact", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtUniPkupContactName, "txtUniPkupContactName")
        Me.txtUniPkupContactName.Name = "txtUniPkupContactName"
        Me.txtUniPkupContactName.Tag = "1"
        '
        'txtPkupCity
        '
        Me.txtPkupCity.AcceptsReturn = True
        Me.txtPkupCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtPkupCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPkupCity.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PickupRecordBindingSource, "Pickup_City", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtPkupCity, "txtPkupCity")
        Me.txtPkupCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPkupCity.Name = "txtPkupCity"
        Me.txtPkupCity.Tag = "1"
        '
        'txtUniPkupAddLine1
        '
        Me.txtUniPkupAddLine1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PickupRecordBindingSource, "Pickup_Address1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtUniPkupAddLine1, "txtUniPkupAddLine1")
        Me.txtUniPkupAddLine1.Name = "txtUniPkupAddLine1"
        Me.txtUniPkupAddLine1.Tag = "1"
        '
        'txtPkupZip
        '
        Me.txtPkupZip.AcceptsReturn = True
        Me.txtPkupZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtPkupZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPkupZip.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PickupRecordBindingSource, "Pickup_Zip", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtPkupZip, "txtPkupZip")
        Me.txtPkupZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPkupZip.Name = "txtPkupZip"
        '
        'txtpkupState
        '
        Me.txtpkupState.AcceptsReturn = True
        Me.txtpkupState.BackColor = System.Drawing.SystemColors.Window
        Me.txtpkupState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtpkupState.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PickupRecordBindingSource, "Pickup_State", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtpkupState, "txtpkupState")
        Me.txtpkupState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtpkupState.Name = "txtpkupState"
        '
        'txtPkupTelNo
        '
        Me.txtPkupTelNo.AcceptsReturn = True
        Me.txtPkupTelNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtPkupTelNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPkupTelNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PickupRecordBindingSource, "Pickup_Phone", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtPkupTelNo, "txtPkupTelNo")
        Me.txtPkupTelNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPkupTelNo.Name = "txtPkupTelNo"
        Me.txtPkupTelNo.Tag = "257"
        '
        'cmbPkupArea
        '
        Me.cmbPkupArea.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.PickupRecordBindingSource, "Pickup_Area", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbPkupArea.DisplayMember = "Location_Name"
        resources.ApplyResources(Me.cmbPkupArea, "cmbPkupArea")
        Me.cmbPkupArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPkupArea.FormattingEnabled = True
        Me.cmbPkupArea.Name = "cmbPkupArea"
        Me.cmbPkupArea.Tag = "1"
        Me.cmbPkupArea.ValueMember = "Location_Name"
        '
        'dtpPkupTime
        '
        resources.ApplyResources(Me.dtpPkupTime, "dtpPkupTime")
        Me.dtpPkupTime.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.PickupRecordBindingSource, "Pickup_Time", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpPkupTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPkupTime.Name = "dtpPkupTime"
        Me.dtpPkupTime.ShowUpDown = True
        Me.dtpPkupTime.Tag = "1"
        Me.dtpPkupTime.Value = New Date(2010, 1, 19, 0, 0, 0, 0)
        '
        'dtpPkupCloseTime
        '
        resources.ApplyResources(Me.dtpPkupCloseTime, "dtpPkupCloseTime")
        Me.dtpPkupCloseTime.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.PickupRecordBindingSource, "Closure_Time", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.dtpPkupCloseTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPkupCloseTime.Name = "dtpPkupCloseTime"
        Me.dtpPkupCloseTime.ShowUpDown = True
        Me.dtpPkupCloseTime.Tag = "1"
        Me.dtpPkupCloseTime.Value = New Date(2010, 1, 19, 0, 0, 0, 0)
        '
        'wzpShipment
        '
        Me.wzpShipment.Controls.Add(Me.TableLayoutPanel4)
        resources.ApplyResources(Me.wzpShipment, "wzpShipment")
        Me.wzpShipment.Name = "wzpShipment"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox17, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lblShipmentNote, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox18, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox19, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox20, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblWeight, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtRegWieght, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblWeightUnit, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbExpWBForms, 2, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbRegWgtUnit, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbPayMethod, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lblPayment, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lblContent, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbDefaultContent, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbregCurrency, 2, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox21, 1, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.lblDefaultCurrency, 0, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.lblWaybillForm, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lblWaybillPrinter, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.lblManifestPrinter, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.lblManifestForm, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox25, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox250, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox26, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbWaybillPrinter, 2, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbManifestPrinter, 2, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.cmbManifestForm, 2, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox22, 1, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'lblShipmentNote
        '
        Me.lblShipmentNote.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.SetColumnSpan(Me.lblShipmentNote, 4)
        Me.lblShipmentNote.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblShipmentNote, "lblShipmentNote")
        Me.lblShipmentNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipmentNote.Name = "lblShipmentNote"
        '
        'lblWeight
        '
        Me.lblWeight.BackColor = System.Drawing.Color.Transparent
        Me.lblWeight.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblWeight, "lblWeight")
        Me.lblWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeight.Name = "lblWeight"
        '
        'txtRegWieght
        '
        Me.txtRegWieght.AcceptsReturn = True
        Me.txtRegWieght.BackColor = System.Drawing.SystemColors.Window
        Me.txtRegWieght.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRegWieght.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SystemSettingRecordBindingSource, "Default_Wgt", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtRegWieght, "txtRegWieght")
        Me.txtRegWieght.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRegWieght.Name = "txtRegWieght"
        Me.txtRegWieght.Tag = "1"
        '
        'lblWeightUnit
        '
        Me.lblWeightUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblWeightUnit.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblWeightUnit, "lblWeightUnit")
        Me.lblWeightUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeightUnit.Name = "lblWeightUnit"
        '
        'cmbExpWBForms
        '
        Me.cmbExpWBForms.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.SystemSettingRecordBindingSource, "Waybill_Form", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbExpWBForms.DisplayMember = "Name"
        resources.ApplyResources(Me.cmbExpWBForms, "cmbExpWBForms")
        Me.cmbExpWBForms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExpWBForms.FormattingEnabled = True
        Me.cmbExpWBForms.Name = "cmbExpWBForms"
        Me.cmbExpWBForms.Tag = "1"
        Me.cmbExpWBForms.ValueMember = "ID"
        '
        'cmbRegWgtUnit
        '
        Me.cmbRegWgtUnit.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRegWgtUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRegWgtUnit.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.SystemSettingRecordBindingSource, "Default_Unit", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.cmbRegWgtUnit, "cmbRegWgtUnit")
        Me.cmbRegWgtUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegWgtUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRegWgtUnit.Items.AddRange(New Object() {resources.GetString("cmbRegWgtUnit.Items"), resources.GetString("cmbRegWgtUnit.Items1")})
        Me.cmbRegWgtUnit.Name = "cmbRegWgtUnit"
        Me.cmbRegWgtUnit.Tag = "1"
        '
        'cmbPayMethod
        '
        Me.cmbPayMethod.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.SystemSettingRecordBindingSource, "Default_Pay_Method", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbPayMethod.DataSource = Me.PaymentMethodRecordBindingSource
        Me.cmbPayMethod.DisplayMember = "Method_Description"
        resources.ApplyResources(Me.cmbPayMethod, "cmbPayMethod")
        Me.cmbPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayMethod.FormattingEnabled = True
        Me.cmbPayMethod.Name = "cmbPayMethod"
        Me.cmbPayMethod.Tag = "1"
        Me.cmbPayMethod.ValueMember = "ID"
        '
        'PaymentMethodRecordBindingSource
        '
        Me.PaymentMethodRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.PaymentMethodRecord)
        '
        'lblPayment
        '
        Me.lblPayment.BackColor = System.Drawing.Color.Transparent
        Me.lblPayment.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblPayment, "lblPayment")
        Me.lblPayment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayment.Name = "lblPayment"
        '
        'lblContent
        '
        Me.lblContent.BackColor = System.Drawing.Color.Transparent
        Me.lblContent.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblContent, "lblContent")
        Me.lblContent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContent.Name = "lblContent"
        '
        'cmbDefaultContent
        '
        Me.cmbDefaultContent.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.SystemSettingRecordBindingSource, "Default_Commodity_Description", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbDefaultContent.DataSource = Me.CommodityListRecordBindingSource
        Me.cmbDefaultContent.DisplayMember = "Commodity_Name"
        resources.ApplyResources(Me.cmbDefaultContent, "cmbDefaultContent")
        Me.cmbDefaultContent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultContent.FormattingEnabled = True
        Me.cmbDefaultContent.Name = "cmbDefaultContent"
        Me.cmbDefaultContent.Tag = ""
        Me.cmbDefaultContent.ValueMember = "Commodity_Name"
        '
        'CommodityListRecordBindingSource
        '
        Me.CommodityListRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CommodityListRecord)
        '
        'cmbregCurrency
        '
        Me.cmbregCurrency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbregCurrency.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbregCurrency.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.SystemSettingRecordBindingSource, "Default_Currency", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbregCurrency.DataSource = Me.CurrencyRecordBindingSource
        Me.cmbregCurrency.DisplayMember = "Currency_Name"
        resources.ApplyResources(Me.cmbregCurrency, "cmbregCurrency")
        Me.cmbregCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbregCurrency.FormattingEnabled = True
        Me.cmbregCurrency.Name = "cmbregCurrency"
        Me.cmbregCurrency.Tag = "1"
        Me.cmbregCurrency.ValueMember = "ID"
        '
        'CurrencyRecordBindingSource
        '
        Me.CurrencyRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.CurrencyRecord)
        '
        'lblDefaultCurrency
        '
        Me.lblDefaultCurrency.BackColor = System.Drawing.Color.Transparent
        Me.lblDefaultCurrency.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblDefaultCurrency, "lblDefaultCurrency")
        Me.lblDefaultCurrency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDefaultCurrency.Name = "lblDefaultCurrency"
        '
        'lblWaybillForm
        '
        resources.ApplyResources(Me.lblWaybillForm, "lblWaybillForm")
        Me.lblWaybillForm.BackColor = System.Drawing.Color.Transparent
        Me.lblWaybillForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaybillForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaybillForm.Name = "lblWaybillForm"
        '
        'lblWaybillPrinter
        '
        resources.ApplyResources(Me.lblWaybillPrinter, "lblWaybillPrinter")
        Me.lblWaybillPrinter.BackColor = System.Drawing.Color.Transparent
        Me.lblWaybillPrinter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaybillPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaybillPrinter.Name = "lblWaybillPrinter"
        '
        'lblManifestPrinter
        '
        resources.ApplyResources(Me.lblManifestPrinter, "lblManifestPrinter")
        Me.lblManifestPrinter.BackColor = System.Drawing.Color.Transparent
        Me.lblManifestPrinter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblManifestPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblManifestPrinter.Name = "lblManifestPrinter"
        '
        'lblManifestForm
        '
        resources.ApplyResources(Me.lblManifestForm, "lblManifestForm")
        Me.lblManifestForm.BackColor = System.Drawing.Color.Transparent
        Me.lblManifestForm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblManifestForm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblManifestForm.Name = "lblManifestForm"
        '
        'cmbWaybillPrinter
        '
        Me.cmbWaybillPrinter.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.SystemSettingRecordBindingSource, "Waybill_Printer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.cmbWaybillPrinter, "cmbWaybillPrinter")
        Me.cmbWaybillPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaybillPrinter.FormattingEnabled = True
        Me.cmbWaybillPrinter.Name = "cmbWaybillPrinter"
        Me.cmbWaybillPrinter.Tag = ""
        '
        'cmbManifestPrinter
        '
        Me.cmbManifestPrinter.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.SystemSettingRecordBindingSource, "Manifest_Printer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.cmbManifestPrinter, "cmbManifestPrinter")
        Me.cmbManifestPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManifestPrinter.FormattingEnabled = True
        Me.cmbManifestPrinter.Name = "cmbManifestPrinter"
        Me.cmbManifestPrinter.Tag = ""
        '
        'cmbManifestForm
        '
        Me.cmbManifestForm.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.SystemSettingRecordBindingSource, "Manifest_Form", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.cmbManifestForm.DisplayMember = "Name"
        resources.ApplyResources(Me.cmbManifestForm, "cmbManifestForm")
        Me.cmbManifestForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManifestForm.Name = "cmbManifestForm"
        Me.cmbManifestForm.Tag = "1"
        Me.cmbManifestForm.ValueMember = "id"
        '
        'wzpProxy
        '
        Me.wzpProxy.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.wzpProxy, "wzpProxy")
        Me.wzpProxy.Name = "wzpProxy"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.lblConnectivityNote, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblServerName, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.rdDefaultProxy, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.rdSpecificProxy, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.txtProxyServer, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.rdDontUseProxy, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.lblProxyNote, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.txtWebServiceURL, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.chkUseSecureConnection, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.btnTestConnection, 3, 6)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'lblConnectivityNote
        '
        Me.lblConnectivityNote.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel5.SetColumnSpan(Me.lblConnectivityNote, 4)
        Me.lblConnectivityNote.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblConnectivityNote, "lblConnectivityNote")
        Me.lblConnectivityNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConnectivityNote.Name = "lblConnectivityNote"
        '
        'lblServerName
        '
        resources.ApplyResources(Me.lblServerName, "lblServerName")
        Me.lblServerName.BackColor = System.Drawing.Color.Transparent
        Me.lblServerName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblServerName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblServerName.Name = "lblServerName"
        '
        'rdDefaultProxy
        '
        resources.ApplyResources(Me.rdDefaultProxy, "rdDefaultProxy")
        Me.rdDefaultProxy.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel5.SetColumnSpan(Me.rdDefaultProxy, 3)
        Me.rdDefaultProxy.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdDefaultProxy.Name = "rdDefaultProxy"
        Me.rdDefaultProxy.UseVisualStyleBackColor = False
        '
        'rdSpecificProxy
        '
        resources.ApplyResources(Me.rdSpecificProxy, "rdSpecificProxy")
        Me.rdSpecificProxy.BackColor = System.Drawing.Color.Transparent
        Me.rdSpecificProxy.Name = "rdSpecificProxy"
        Me.rdSpecificProxy.UseVisualStyleBackColor = False
        '
        'txtProxyServer
        '
        Me.txtProxyServer.AcceptsReturn = True
        Me.txtProxyServer.BackColor = System.Drawing.SystemColors.Window
        Me.txtProxyServer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProxyServer.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SystemSettingRecordBindingSource, "Proxy_ServerName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtProxyServer, "txtProxyServer")
        Me.txtProxyServer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProxyServer.Name = "txtProxyServer"
        '
        'rdDontUseProxy
        '
        resources.ApplyResources(Me.rdDontUseProxy, "rdDontUseProxy")
        Me.rdDontUseProxy.BackColor = System.Drawing.Color.Transparent
        Me.rdDontUseProxy.Checked = True
        Me.rdDontUseProxy.Name = "rdDontUseProxy"
        Me.rdDontUseProxy.TabStop = True
        Me.rdDontUseProxy.UseVisualStyleBackColor = False
        '
        'lblProxyNote
        '
        resources.ApplyResources(Me.lblProxyNote, "lblProxyNote")
        Me.lblProxyNote.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel5.SetColumnSpan(Me.lblProxyNote, 4)
        Me.lblProxyNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProxyNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProxyNote.Name = "lblProxyNote"
        '
        'txtWebServiceURL
        '
        Me.txtWebServiceURL.AcceptsReturn = True
        Me.txtWebServiceURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtWebServiceURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWebServiceURL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SystemSettingRecordBindingSource, "WebServerName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.txtWebServiceURL, "txtWebServiceURL")
        Me.txtWebServiceURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWebServiceURL.Name = "txtWebServiceURL"
        '
        'chkUseSecureConnection
        '
        resources.ApplyResources(Me.chkUseSecureConnection, "chkUseSecureConnection")
        Me.chkUseSecureConnection.BackColor = System.Drawing.Color.Transparent
        Me.chkUseSecureConnection.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.SystemSettingRecordBindingSource, "WebServerSecureConnection", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkUseSecureConnection.Name = "chkUseSecureConnection"
        Me.chkUseSecureConnection.UseVisualStyleBackColor = False
        '
        'btnTestConnection
        '
        resources.ApplyResources(Me.btnTestConnection, "btnTestConnection")
        Me.btnTestConnection.Name = "btnTestConnection"
        '
        'UserRecordBindingSource
        '
        Me.UserRecordBindingSource.DataSource = GetType(Elsazo.ClientApps.ClickToShip.Lib.DataEntities.UserRecord)
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'RegistrationForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.wcRegistration)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistrationForm"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox250, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wcRegistration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wcRegistration.ResumeLayout(False)
        Me.WelcomeWizardPage1.ResumeLayout(False)
        Me.tlpPage1.ResumeLayout(False)
        Me.tlpPage1.PerformLayout()
        Me.wzpCompany.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressBookRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemSettingRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzpFinal.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzpContact.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.DepartmentContactRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzpPickup.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PickupRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzpShipment.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.PaymentMethodRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommodityListRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrencyRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzpProxy.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.UserRecordBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CountryRecordBindingSource As BindingSource
    Friend WithEvents CommodityListRecordBindingSource As BindingSource
    Friend WithEvents PaymentMethodRecordBindingSource As BindingSource
    Friend WithEvents CurrencyRecordBindingSource As BindingSource
    Friend WithEvents AddressBookRecordBindingSource As BindingSource
    Friend WithEvents DepartmentContactRecordBindingSource As BindingSource
    Friend WithEvents PickupRecordBindingSource As BindingSource
    Friend WithEvents UserRecordBindingSource As BindingSource
    Friend WithEvents ValidationProvider1 As Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider
    Public WithEvents lblRegistrationNote As System.Windows.Forms.Label
    Friend WithEvents cmbshpiCountry As System.Windows.Forms.ComboBox
    Friend WithEvents txtUniShprAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUniShprCompName As System.Windows.Forms.TextBox
    Public WithEvents txtShprTelNo As System.Windows.Forms.TextBox
    Public WithEvents txtShprZip As System.Windows.Forms.TextBox
    Public WithEvents txtShprCity As System.Windows.Forms.TextBox
    Public WithEvents txtShprAccountNo As System.Windows.Forms.TextBox
    Public WithEvents txtShprState As System.Windows.Forms.TextBox
    Public WithEvents txtPINCode As System.Windows.Forms.TextBox
    Private WithEvents lblCompanyNote As System.Windows.Forms.Label
    Public WithEvents lblTelephone As System.Windows.Forms.Label
    Public WithEvents lblZipCode As System.Windows.Forms.Label
    Public WithEvents lblCountry As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblAddress As System.Windows.Forms.Label
    Public WithEvents lblCompanyName As System.Windows.Forms.Label
    Private WithEvents lblAccountNumber As System.Windows.Forms.Label
    Public WithEvents lblState As System.Windows.Forms.Label
    Public WithEvents lblAccountPin As System.Windows.Forms.Label
    Friend WithEvents txtUniContactName As System.Windows.Forms.TextBox
    Public WithEvents txtContactDept As System.Windows.Forms.TextBox
    Public WithEvents txtContactTelNo As System.Windows.Forms.TextBox
    Public WithEvents txtContactTelExt As System.Windows.Forms.TextBox
    Public WithEvents txtContactemail As System.Windows.Forms.TextBox
    Public WithEvents txtContactMobile As System.Windows.Forms.TextBox
    Public WithEvents txtContactTitle As System.Windows.Forms.TextBox
    Private WithEvents lblContactNote As System.Windows.Forms.Label
    Public WithEvents lblContactName As System.Windows.Forms.Label
    Public WithEvents lblContactTelephone As System.Windows.Forms.Label
    Public WithEvents lblOfficeExtension As System.Windows.Forms.Label
    Public WithEvents lblDepartment As System.Windows.Forms.Label
    Public WithEvents lblEmail As System.Windows.Forms.Label
    Public WithEvents lblCellPhone As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmbPkupArea As System.Windows.Forms.ComboBox
    Friend WithEvents txtUniPkupAddLine1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUniPkupContactName As System.Windows.Forms.TextBox
    Public WithEvents txtPkupCity As System.Windows.Forms.TextBox
    Public WithEvents txtPkupZip As System.Windows.Forms.TextBox
    Public WithEvents txtPkupTelNo As System.Windows.Forms.TextBox
    Public WithEvents txtpkupState As System.Windows.Forms.TextBox
    Private WithEvents lblPickupNote As System.Windows.Forms.Label
    Public WithEvents dtpPkupCloseTime As System.Windows.Forms.DateTimePicker
    Public WithEvents dtpPkupTime As System.Windows.Forms.DateTimePicker
    Public WithEvents lblPickupLocation As System.Windows.Forms.Label
    Public WithEvents lblPickupContactName As System.Windows.Forms.Label
    Public WithEvents lblPickupAddress As System.Windows.Forms.Label
    Public WithEvents lblPickupCity As System.Windows.Forms.Label
    Public WithEvents lblPickupZipCode As System.Windows.Forms.Label
    Public WithEvents lblPickupTelephone As System.Windows.Forms.Label
    Public WithEvents lblPickupPreferredTime As System.Windows.Forms.Label
    Public WithEvents lblPickupClosingTime As System.Windows.Forms.Label
    Public WithEvents lblPickupState As System.Windows.Forms.Label
    Friend WithEvents cmbregCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpWBForms As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPayMethod As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDefaultContent As System.Windows.Forms.ComboBox
    Public WithEvents cmbRegWgtUnit As System.Windows.Forms.ComboBox
    Public WithEvents txtRegWieght As System.Windows.Forms.TextBox
    Private WithEvents lblShipmentNote As System.Windows.Forms.Label
    Public WithEvents lblDefaultCurrency As System.Windows.Forms.Label
    Public WithEvents lblWeightUnit As System.Windows.Forms.Label
    Public WithEvents lblWeight As System.Windows.Forms.Label
    Public WithEvents lblPayment As System.Windows.Forms.Label
    Private WithEvents lblWaybillForm As System.Windows.Forms.Label
    Public WithEvents lblContent As System.Windows.Forms.Label
    Friend WithEvents rdDontUseProxy As System.Windows.Forms.RadioButton
    Friend WithEvents rdSpecificProxy As System.Windows.Forms.RadioButton
    Private WithEvents rdDefaultProxy As System.Windows.Forms.RadioButton
    Public WithEvents txtProxyServer As System.Windows.Forms.TextBox
    Private WithEvents lblProxyNote As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Private WithEvents lblWaybillPrinter As System.Windows.Forms.Label
    Private WithEvents lblManifestPrinter As System.Windows.Forms.Label
    Private WithEvents lblManifestForm As System.Windows.Forms.Label
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox250 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbWaybillPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents cmbManifestPrinter As System.Windows.Forms.ComboBox
    Private WithEvents SystemSettingRecordBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents wcRegistration As DevExpress.XtraWizard.WizardControl
    Private WithEvents cmbManifestForm As System.Windows.Forms.ComboBox
    Friend WithEvents chkUseSecureConnection As System.Windows.Forms.CheckBox
    Public WithEvents lblServerName As System.Windows.Forms.Label
    Public WithEvents txtWebServiceURL As System.Windows.Forms.TextBox
    Private WithEvents lblConnectivityNote As System.Windows.Forms.Label
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents lblPickupCellPhone As System.Windows.Forms.Label
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpPage1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbLanguages As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Private WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Private WithEvents wzpCompany As DevExpress.XtraWizard.WizardPage
    Private WithEvents wzpFinal As DevExpress.XtraWizard.CompletionWizardPage
    Private WithEvents wzpContact As DevExpress.XtraWizard.WizardPage
    Private WithEvents wzpPickup As DevExpress.XtraWizard.WizardPage
    Private WithEvents wzpShipment As DevExpress.XtraWizard.WizardPage
    Private WithEvents wzpProxy As DevExpress.XtraWizard.WizardPage
    Private WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Private WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents colSettingName As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colSettingValue As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents btnTestConnection As DevExpress.XtraEditors.SimpleButton
End Class
