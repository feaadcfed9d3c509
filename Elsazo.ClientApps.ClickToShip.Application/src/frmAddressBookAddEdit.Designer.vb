<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressBookAddEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddressBookAddEdit))
        Me.rcAddressBook = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAddContact = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiEditContact = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDeleteContact = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAddressBook = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgContacts = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpAddress = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpContacts = New System.Windows.Forms.TableLayoutPanel()
        Me.grdContacts = New DevExpress.XtraGrid.GridControl()
        Me.grdvContacts = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colContactDepartment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactTitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colContactPhone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcCompanyInformation = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblLookup = New System.Windows.Forms.Label()
        Me.chkbDefaultConsignee = New System.Windows.Forms.CheckBox()
        Me.txtCategories = New System.Windows.Forms.TextBox()
        Me.chkbDefaultShipper = New System.Windows.Forms.CheckBox()
        Me.llCity = New System.Windows.Forms.LinkLabel()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtLookUp = New System.Windows.Forms.TextBox()
        Me.lnkCategories = New System.Windows.Forms.LinkLabel()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.txtTelephone = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.lblTelephone = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblPostCode = New System.Windows.Forms.Label()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.cmbAccounts = New System.Windows.Forms.ComboBox()
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcAddressBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ClientPanel.SuspendLayout
        Me.tlpAddress.SuspendLayout
        Me.tlpContacts.SuspendLayout
        CType(Me.grdContacts,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.grdvContacts,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GridView2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.gcCompanyInformation,System.ComponentModel.ISupportInitialize).BeginInit
        Me.gcCompanyInformation.SuspendLayout
        Me.tlpFields.SuspendLayout
        CType(Me.ValidationProvider1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'rcAddressBook
        '
        resources.ApplyResources(Me.rcAddressBook, "rcAddressBook")
        Me.rcAddressBook.ApplicationIcon = My.Resources.Resources.address_book_backup_32
        '
        '
        '
        Me.rcAddressBook.ExpandCollapseItem.Id = 0
        Me.rcAddressBook.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcAddressBook.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel, Me.bbiAddContact, Me.bbiEditContact, Me.bbiDeleteContact})
        Me.rcAddressBook.MaxItemId = 5
        Me.rcAddressBook.Name = "rcAddressBook"
        Me.rcAddressBook.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcAddressBook.ShowToolbarCustomizeItem = false
        Me.rcAddressBook.StatusBar = Me.RibbonStatusBar
        Me.rcAddressBook.Toolbar.ShowCustomizeItem = false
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
        'bbiAddContact
        '
        resources.ApplyResources(Me.bbiAddContact, "bbiAddContact")
        Me.bbiAddContact.Id = 2
        Me.bbiAddContact.LargeGlyph = My.Resources.Resources.new_entry_32
        Me.bbiAddContact.Name = "bbiAddContact"
        '
        'bbiEditContact
        '
        resources.ApplyResources(Me.bbiEditContact, "bbiEditContact")
        Me.bbiEditContact.Id = 3
        Me.bbiEditContact.LargeGlyph = My.Resources.Resources.edit_entry_32
        Me.bbiEditContact.Name = "bbiEditContact"
        '
        'bbiDeleteContact
        '
        resources.ApplyResources(Me.bbiDeleteContact, "bbiDeleteContact")
        Me.bbiDeleteContact.Id = 4
        Me.bbiDeleteContact.LargeGlyph = My.Resources.Resources.delete_entry_32
        Me.bbiDeleteContact.Name = "bbiDeleteContact"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAddressBook, Me.rpgContacts})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgAddressBook
        '
        Me.rpgAddressBook.ItemLinks.Add(Me.bbiSave)
        Me.rpgAddressBook.ItemLinks.Add(Me.bbiCancel)
        Me.rpgAddressBook.Name = "rpgAddressBook"
        Me.rpgAddressBook.ShowCaptionButton = false
        resources.ApplyResources(Me.rpgAddressBook, "rpgAddressBook")
        '
        'rpgContacts
        '
        Me.rpgContacts.ItemLinks.Add(Me.bbiAddContact)
        Me.rpgContacts.ItemLinks.Add(Me.bbiEditContact)
        Me.rpgContacts.ItemLinks.Add(Me.bbiDeleteContact)
        Me.rpgContacts.Name = "rpgContacts"
        Me.rpgContacts.ShowCaptionButton = false
        resources.ApplyResources(Me.rpgContacts, "rpgContacts")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcAddressBook
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpAddress)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpAddress
        '
        resources.ApplyResources(Me.tlpAddress, "tlpAddress")
        Me.tlpAddress.Controls.Add(Me.tlpContacts, 0, 1)
        Me.tlpAddress.Controls.Add(Me.gcCompanyInformation, 0, 0)
        Me.tlpAddress.Name = "tlpAddress"
        '
        'tlpContacts
        '
        resources.ApplyResources(Me.tlpContacts, "tlpContacts")
        Me.tlpContacts.Controls.Add(Me.grdContacts, 0, 0)
        Me.tlpContacts.Name = "tlpContacts"
        '
        'grdContacts
        '
        resources.ApplyResources(Me.grdContacts, "grdContacts")
        Me.grdContacts.EmbeddedNavigator.Margin = CType(resources.GetObject("grdContacts.EmbeddedNavigator.Margin"),System.Windows.Forms.Padding)
        Me.grdContacts.MainView = Me.grdvContacts
        Me.grdContacts.Name = "grdContacts"
        Me.grdContacts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvContacts, Me.GridView2})
        '
        'grdvContacts
        '
        Me.grdvContacts.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colContactDepartment, Me.colContactTitle, Me.colContactName, Me.colContactPhone})
        Me.grdvContacts.GridControl = Me.grdContacts
        Me.grdvContacts.Name = "grdvContacts"
        Me.grdvContacts.OptionsBehavior.Editable = false
        Me.grdvContacts.OptionsCustomization.AllowColumnMoving = false
        Me.grdvContacts.OptionsCustomization.AllowFilter = false
        Me.grdvContacts.OptionsCustomization.AllowGroup = false
        Me.grdvContacts.OptionsFilter.AllowFilterEditor = false
        Me.grdvContacts.OptionsView.ShowGroupPanel = false
        resources.ApplyResources(Me.grdvContacts, "grdvContacts")
        '
        'colContactDepartment
        '
        resources.ApplyResources(Me.colContactDepartment, "colContactDepartment")
        Me.colContactDepartment.FieldName = "Dept_Name"
        Me.colContactDepartment.Name = "colContactDepartment"
        '
        'colContactTitle
        '
        resources.ApplyResources(Me.colContactTitle, "colContactTitle")
        Me.colContactTitle.FieldName = "Dept_ContactTitle"
        Me.colContactTitle.Name = "colContactTitle"
        '
        'colContactName
        '
        resources.ApplyResources(Me.colContactName, "colContactName")
        Me.colContactName.FieldName = "Dept_ContactName"
        Me.colContactName.Name = "colContactName"
        '
        'colContactPhone
        '
        resources.ApplyResources(Me.colContactPhone, "colContactPhone")
        Me.colContactPhone.FieldName = "Dept_ContactPhone"
        Me.colContactPhone.Name = "colContactPhone"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grdContacts
        Me.GridView2.Name = "GridView2"
        '
        'gcCompanyInformation
        '
        resources.ApplyResources(Me.gcCompanyInformation, "gcCompanyInformation")
        Me.gcCompanyInformation.Controls.Add(Me.tlpFields)
        Me.gcCompanyInformation.Name = "gcCompanyInformation"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.lblLookup, 0, 0)
        Me.tlpFields.Controls.Add(Me.chkbDefaultConsignee, 0, 10)
        Me.tlpFields.Controls.Add(Me.txtCategories, 1, 8)
        Me.tlpFields.Controls.Add(Me.chkbDefaultShipper, 0, 9)
        Me.tlpFields.Controls.Add(Me.llCity, 0, 4)
        Me.tlpFields.Controls.Add(Me.txtEmail, 1, 7)
        Me.tlpFields.Controls.Add(Me.txtLookUp, 1, 0)
        Me.tlpFields.Controls.Add(Me.lnkCategories, 0, 8)
        Me.tlpFields.Controls.Add(Me.txtFax, 4, 5)
        Me.tlpFields.Controls.Add(Me.txtCompanyName, 1, 1)
        Me.tlpFields.Controls.Add(Me.txtTelephone, 1, 5)
        Me.tlpFields.Controls.Add(Me.lblEmail, 0, 7)
        Me.tlpFields.Controls.Add(Me.lblCompany, 0, 1)
        Me.tlpFields.Controls.Add(Me.lblAddress, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblAccount, 0, 6)
        Me.tlpFields.Controls.Add(Me.lblFax, 3, 5)
        Me.tlpFields.Controls.Add(Me.txtCity, 1, 4)
        Me.tlpFields.Controls.Add(Me.txtAddress, 1, 2)
        Me.tlpFields.Controls.Add(Me.lblCountry, 0, 3)
        Me.tlpFields.Controls.Add(Me.cmbCountry, 1, 3)
        Me.tlpFields.Controls.Add(Me.lblTelephone, 0, 5)
        Me.tlpFields.Controls.Add(Me.txtState, 4, 3)
        Me.tlpFields.Controls.Add(Me.lblState, 3, 3)
        Me.tlpFields.Controls.Add(Me.lblPostCode, 3, 4)
        Me.tlpFields.Controls.Add(Me.txtPostCode, 4, 4)
        Me.tlpFields.Controls.Add(Me.cmbAccounts, 1, 6)
        Me.tlpFields.Controls.Add(Me.lblAccountNumber, 3, 6)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblLookup
        '
        resources.ApplyResources(Me.lblLookup, "lblLookup")
        Me.lblLookup.BackColor = System.Drawing.Color.Transparent
        Me.lblLookup.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLookup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLookup.Name = "lblLookup"
        '
        'chkbDefaultConsignee
        '
        resources.ApplyResources(Me.chkbDefaultConsignee, "chkbDefaultConsignee")
        Me.chkbDefaultConsignee.BackColor = System.Drawing.Color.Transparent
        Me.tlpFields.SetColumnSpan(Me.chkbDefaultConsignee, 2)
        Me.chkbDefaultConsignee.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbDefaultConsignee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbDefaultConsignee.Name = "chkbDefaultConsignee"
        Me.chkbDefaultConsignee.TabStop = false
        Me.chkbDefaultConsignee.UseVisualStyleBackColor = false
        '
        'txtCategories
        '
        Me.txtCategories.AcceptsReturn = true
        Me.txtCategories.BackColor = System.Drawing.SystemColors.Window
        Me.tlpFields.SetColumnSpan(Me.txtCategories, 4)
        Me.txtCategories.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCategories, "txtCategories")
        Me.txtCategories.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCategories.Name = "txtCategories"
        Me.txtCategories.ReadOnly = true
        Me.txtCategories.TabStop = false
        '
        'chkbDefaultShipper
        '
        resources.ApplyResources(Me.chkbDefaultShipper, "chkbDefaultShipper")
        Me.chkbDefaultShipper.BackColor = System.Drawing.Color.Transparent
        Me.tlpFields.SetColumnSpan(Me.chkbDefaultShipper, 2)
        Me.chkbDefaultShipper.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbDefaultShipper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbDefaultShipper.Name = "chkbDefaultShipper"
        Me.chkbDefaultShipper.TabStop = false
        Me.chkbDefaultShipper.UseVisualStyleBackColor = false
        '
        'llCity
        '
        resources.ApplyResources(Me.llCity, "llCity")
        Me.llCity.Name = "llCity"
        Me.llCity.TabStop = true
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = true
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.tlpFields.SetColumnSpan(Me.txtEmail, 4)
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Tag = "128"
        '
        'txtLookUp
        '
        Me.txtLookUp.AcceptsReturn = true
        Me.txtLookUp.BackColor = System.Drawing.SystemColors.Window
        Me.txtLookUp.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtLookUp, "txtLookUp")
        Me.txtLookUp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLookUp.Name = "txtLookUp"
        '
        'lnkCategories
        '
        resources.ApplyResources(Me.lnkCategories, "lnkCategories")
        Me.lnkCategories.Name = "lnkCategories"
        Me.lnkCategories.TabStop = True
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = true
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtFax, "txtFax")
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Tag = ""
        '
        'txtCompanyName
        '
        Me.tlpFields.SetColumnSpan(Me.txtCompanyName, 4)
        resources.ApplyResources(Me.txtCompanyName, "txtCompanyName")
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Tag = "1"
        '
        'txtTelephone
        '
        Me.txtTelephone.AcceptsReturn = true
        Me.txtTelephone.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelephone.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtTelephone, "txtTelephone")
        Me.txtTelephone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Tag = "257"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmail.Name = "lblEmail"
        '
        'lblCompany
        '
        resources.ApplyResources(Me.lblCompany, "lblCompany")
        Me.lblCompany.BackColor = System.Drawing.Color.Transparent
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompany.Name = "lblCompany"
        '
        'lblAddress
        '
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress.Name = "lblAddress"
        '
        'lblAccount
        '
        resources.ApplyResources(Me.lblAccount, "lblAccount")
        Me.lblAccount.BackColor = System.Drawing.Color.Transparent
        Me.lblAccount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccount.Name = "lblAccount"
        '
        'lblFax
        '
        resources.ApplyResources(Me.lblFax, "lblFax")
        Me.lblFax.BackColor = System.Drawing.Color.Transparent
        Me.lblFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFax.Name = "lblFax"
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = true
        Me.txtCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Tag = "1"
        '
        'txtAddress
        '
        Me.tlpFields.SetColumnSpan(Me.txtAddress, 4)
        resources.ApplyResources(Me.txtAddress, "txtAddress")
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Tag = ""
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCountry.Name = "lblCountry"
        '
        'cmbCountry
        '
        Me.cmbCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountry.DisplayMember = "Id"
        resources.ApplyResources(Me.cmbCountry, "cmbCountry")
        Me.cmbCountry.FormattingEnabled = true
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Tag = "1"
        Me.cmbCountry.ValueMember = "Id"
        '
        'lblTelephone
        '
        resources.ApplyResources(Me.lblTelephone, "lblTelephone")
        Me.lblTelephone.BackColor = System.Drawing.Color.Transparent
        Me.lblTelephone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTelephone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTelephone.Name = "lblTelephone"
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = true
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Name = "txtState"
        '
        'lblState
        '
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.BackColor = System.Drawing.Color.Transparent
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Name = "lblState"
        '
        'lblPostCode
        '
        resources.ApplyResources(Me.lblPostCode, "lblPostCode")
        Me.lblPostCode.BackColor = System.Drawing.Color.Transparent
        Me.lblPostCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPostCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPostCode.Name = "lblPostCode"
        '
        'txtPostCode
        '
        Me.txtPostCode.AcceptsReturn = true
        Me.txtPostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtPostCode, "txtPostCode")
        Me.txtPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostCode.Name = "txtPostCode"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.DisplayMember = "Number"
        resources.ApplyResources(Me.cmbAccounts, "cmbAccounts")
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.FormattingEnabled = true
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.ValueMember = "Number"
        '
        'lblAccountNumber
        '
        resources.ApplyResources(Me.lblAccountNumber, "lblAccountNumber")
        Me.lblAccountNumber.Name = "lblAccountNumber"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmAddressBookAddEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcAddressBook)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmAddressBookAddEdit"
        Me.Ribbon = Me.rcAddressBook
        Me.ShowInTaskbar = false
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcAddressBook,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).EndInit
        Me.ClientPanel.ResumeLayout(false)
        Me.tlpAddress.ResumeLayout(false)
        Me.tlpContacts.ResumeLayout(false)
        CType(Me.grdContacts,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.grdvContacts,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GridView2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gcCompanyInformation,System.ComponentModel.ISupportInitialize).EndInit
        Me.gcCompanyInformation.ResumeLayout(false)
        Me.tlpFields.ResumeLayout(false)
        Me.tlpFields.PerformLayout
        CType(Me.ValidationProvider1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents rcAddressBook As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAddressBook As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAddContact As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiEditContact As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDeleteContact As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgContacts As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents tlpAddress As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcCompanyInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents lblAccountNumber As System.Windows.Forms.Label
    Public WithEvents txtCategories As System.Windows.Forms.TextBox
    Private WithEvents txtEmail As System.Windows.Forms.TextBox
    Private WithEvents txtFax As System.Windows.Forms.TextBox
    Private WithEvents txtTelephone As System.Windows.Forms.TextBox
    Private WithEvents txtPostCode As System.Windows.Forms.TextBox
    Private WithEvents txtCity As System.Windows.Forms.TextBox
    Private WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Private WithEvents txtLookUp As System.Windows.Forms.TextBox
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Public WithEvents chkbDefaultConsignee As System.Windows.Forms.CheckBox
    Public WithEvents chkbDefaultShipper As System.Windows.Forms.CheckBox
    Friend WithEvents lnkCategories As System.Windows.Forms.LinkLabel
    Private WithEvents lblFax As System.Windows.Forms.Label
    Private WithEvents lblEmail As System.Windows.Forms.Label
    Private WithEvents lblPostCode As System.Windows.Forms.Label
    Private WithEvents lblTelephone As System.Windows.Forms.Label
    Private WithEvents lblState As System.Windows.Forms.Label
    Private WithEvents lblCountry As System.Windows.Forms.Label
    Private WithEvents lblAddress As System.Windows.Forms.Label
    Private WithEvents lblCompany As System.Windows.Forms.Label
    Private WithEvents lblAccount As System.Windows.Forms.Label
    Private WithEvents lblLookup As System.Windows.Forms.Label
    Friend WithEvents grdContacts As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvContacts As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colContactDepartment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContactTitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContactName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colContactPhone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents llCity As LinkLabel
    Friend WithEvents tlpContacts As TableLayoutPanel
    Friend WithEvents tlpFields As TableLayoutPanel
End Class
