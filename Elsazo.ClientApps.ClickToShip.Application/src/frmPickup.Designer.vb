<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPickup))
        Me.rcPickup = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgPickup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpPickup = New System.Windows.Forms.TableLayoutPanel()
        Me.gcShipments = New DevExpress.XtraEditors.GroupControl()
        Me.grdShipments = New DevExpress.XtraGrid.GridControl()
        Me.grdvShipments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colWaybill_No = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRcpt_Name = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colShpt_Weight = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWeight_Unit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcPickupDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbAccounts = New System.Windows.Forms.ComboBox()
        Me.txtInstructions = New System.Windows.Forms.TextBox()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.llCompany = New System.Windows.Forms.LinkLabel()
        Me.dtpUntil = New System.Windows.Forms.DateTimePicker()
        Me.lblUntil = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.lblReadyTime = New System.Windows.Forms.Label()
        Me.dtpReadyTime = New System.Windows.Forms.DateTimePicker()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.dtpPickupDate = New System.Windows.Forms.DateTimePicker()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblExtension = New System.Windows.Forms.Label()
        Me.cmbVehicles = New System.Windows.Forms.ComboBox()
        Me.txtExtension = New System.Windows.Forms.TextBox()
        Me.lblVehicle = New System.Windows.Forms.Label()
        Me.lblMobile = New System.Windows.Forms.Label()
        Me.cmbLocations = New System.Windows.Forms.ComboBox()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.cmbCountries = New System.Windows.Forms.ComboBox()
        Me.lblPostCode = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        CType(Me.rcPickup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpPickup.SuspendLayout()
        CType(Me.gcShipments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcShipments.SuspendLayout()
        CType(Me.grdShipments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdvShipments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcPickupDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcPickupDetails.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcPickup
        '
        resources.ApplyResources(Me.rcPickup, "rcPickup")
        Me.rcPickup.ApplicationIcon = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.pickup_defaults_32
        Me.rcPickup.ExpandCollapseItem.Id = 0
        Me.rcPickup.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcPickup.ExpandCollapseItem, Me.bbiSave, Me.bbiCancel})
        Me.rcPickup.MaxItemId = 2
        Me.rcPickup.Name = "rcPickup"
        Me.rcPickup.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcPickup.ShowToolbarCustomizeItem = False
        Me.rcPickup.StatusBar = Me.RibbonStatusBar
        Me.rcPickup.Toolbar.ShowCustomizeItem = False
        '
        'bbiSave
        '
        resources.ApplyResources(Me.bbiSave, "bbiSave")
        Me.bbiSave.Id = 0
        Me.bbiSave.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.save_32
        Me.bbiSave.Name = "bbiSave"
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 1
        Me.bbiCancel.LargeGlyph = Global.Elsazo.ClientApps.ClickToShip.Application.My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgPickup})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgPickup
        '
        Me.rpgPickup.ItemLinks.Add(Me.bbiSave)
        Me.rpgPickup.ItemLinks.Add(Me.bbiCancel)
        Me.rpgPickup.Name = "rpgPickup"
        Me.rpgPickup.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgPickup, "rpgPickup")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcPickup
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Controls.Add(Me.tlpPickup)
        resources.ApplyResources(Me.ClientPanel, "ClientPanel")
        Me.ClientPanel.Name = "ClientPanel"
        '
        'tlpPickup
        '
        resources.ApplyResources(Me.tlpPickup, "tlpPickup")
        Me.tlpPickup.Controls.Add(Me.gcShipments, 0, 1)
        Me.tlpPickup.Controls.Add(Me.gcPickupDetails, 0, 0)
        Me.tlpPickup.Name = "tlpPickup"
        '
        'gcShipments
        '
        Me.gcShipments.Controls.Add(Me.grdShipments)
        resources.ApplyResources(Me.gcShipments, "gcShipments")
        Me.gcShipments.Name = "gcShipments"
        '
        'grdShipments
        '
        resources.ApplyResources(Me.grdShipments, "grdShipments")
        Me.grdShipments.MainView = Me.grdvShipments
        Me.grdShipments.Name = "grdShipments"
        Me.grdShipments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdvShipments})
        '
        'grdvShipments
        '
        Me.grdvShipments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colWaybill_No, Me.colRcpt_Name, Me.colShpt_Weight, Me.colWeight_Unit})
        Me.grdvShipments.GridControl = Me.grdShipments
        Me.grdvShipments.Name = "grdvShipments"
        Me.grdvShipments.OptionsBehavior.Editable = False
        Me.grdvShipments.OptionsCustomization.AllowColumnMoving = False
        Me.grdvShipments.OptionsCustomization.AllowFilter = False
        Me.grdvShipments.OptionsCustomization.AllowGroup = False
        Me.grdvShipments.OptionsCustomization.AllowSort = False
        Me.grdvShipments.OptionsFilter.AllowFilterEditor = False
        Me.grdvShipments.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grdvShipments.OptionsView.ShowGroupPanel = False
        '
        'colWaybill_No
        '
        resources.ApplyResources(Me.colWaybill_No, "colWaybill_No")
        Me.colWaybill_No.FieldName = "Waybill_No"
        Me.colWaybill_No.Name = "colWaybill_No"
        '
        'colRcpt_Name
        '
        resources.ApplyResources(Me.colRcpt_Name, "colRcpt_Name")
        Me.colRcpt_Name.FieldName = "Rcpt_Name"
        Me.colRcpt_Name.Name = "colRcpt_Name"
        '
        'colShpt_Weight
        '
        resources.ApplyResources(Me.colShpt_Weight, "colShpt_Weight")
        Me.colShpt_Weight.FieldName = "Shpt_Weight"
        Me.colShpt_Weight.Name = "colShpt_Weight"
        '
        'colWeight_Unit
        '
        resources.ApplyResources(Me.colWeight_Unit, "colWeight_Unit")
        Me.colWeight_Unit.FieldName = "Weight_Unit"
        Me.colWeight_Unit.Name = "colWeight_Unit"
        '
        'gcPickupDetails
        '
        Me.gcPickupDetails.Controls.Add(Me.tlpFields)
        resources.ApplyResources(Me.gcPickupDetails, "gcPickupDetails")
        Me.gcPickupDetails.Name = "gcPickupDetails"
        '
        'tlpFields
        '
        resources.ApplyResources(Me.tlpFields, "tlpFields")
        Me.tlpFields.Controls.Add(Me.cmbAccounts, 1, 0)
        Me.tlpFields.Controls.Add(Me.txtInstructions, 1, 11)
        Me.tlpFields.Controls.Add(Me.lblInstructions, 0, 11)
        Me.tlpFields.Controls.Add(Me.lblAccount, 0, 0)
        Me.tlpFields.Controls.Add(Me.llCompany, 3, 0)
        Me.tlpFields.Controls.Add(Me.dtpUntil, 4, 10)
        Me.tlpFields.Controls.Add(Me.lblUntil, 3, 10)
        Me.tlpFields.Controls.Add(Me.txtCompany, 4, 0)
        Me.tlpFields.Controls.Add(Me.lblReadyTime, 0, 10)
        Me.tlpFields.Controls.Add(Me.dtpReadyTime, 1, 10)
        Me.tlpFields.Controls.Add(Me.lblContact, 0, 1)
        Me.tlpFields.Controls.Add(Me.txtContact, 1, 1)
        Me.tlpFields.Controls.Add(Me.lblPhone, 0, 2)
        Me.tlpFields.Controls.Add(Me.dtpPickupDate, 1, 9)
        Me.tlpFields.Controls.Add(Me.txtPhone, 1, 2)
        Me.tlpFields.Controls.Add(Me.lblDate, 0, 9)
        Me.tlpFields.Controls.Add(Me.lblExtension, 3, 2)
        Me.tlpFields.Controls.Add(Me.cmbVehicles, 4, 8)
        Me.tlpFields.Controls.Add(Me.txtExtension, 4, 2)
        Me.tlpFields.Controls.Add(Me.lblVehicle, 3, 8)
        Me.tlpFields.Controls.Add(Me.lblMobile, 0, 3)
        Me.tlpFields.Controls.Add(Me.cmbLocations, 1, 8)
        Me.tlpFields.Controls.Add(Me.txtMobile, 1, 3)
        Me.tlpFields.Controls.Add(Me.lblLocation, 0, 8)
        Me.tlpFields.Controls.Add(Me.lblAddress, 0, 4)
        Me.tlpFields.Controls.Add(Me.txtEmail, 1, 7)
        Me.tlpFields.Controls.Add(Me.lblEmail, 0, 7)
        Me.tlpFields.Controls.Add(Me.txtAddress, 1, 4)
        Me.tlpFields.Controls.Add(Me.lblCountry, 0, 5)
        Me.tlpFields.Controls.Add(Me.txtPostCode, 4, 6)
        Me.tlpFields.Controls.Add(Me.cmbCountries, 1, 5)
        Me.tlpFields.Controls.Add(Me.lblPostCode, 3, 6)
        Me.tlpFields.Controls.Add(Me.lblState, 3, 5)
        Me.tlpFields.Controls.Add(Me.txtCity, 1, 6)
        Me.tlpFields.Controls.Add(Me.txtState, 4, 5)
        Me.tlpFields.Controls.Add(Me.lblCity, 0, 6)
        Me.tlpFields.Name = "tlpFields"
        '
        'cmbAccounts
        '
        resources.ApplyResources(Me.cmbAccounts, "cmbAccounts")
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.FormattingEnabled = True
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Tag = "1"
        '
        'txtInstructions
        '
        Me.tlpFields.SetColumnSpan(Me.txtInstructions, 4)
        resources.ApplyResources(Me.txtInstructions, "txtInstructions")
        Me.txtInstructions.Name = "txtInstructions"
        '
        'lblInstructions
        '
        resources.ApplyResources(Me.lblInstructions, "lblInstructions")
        Me.lblInstructions.Name = "lblInstructions"
        '
        'lblAccount
        '
        resources.ApplyResources(Me.lblAccount, "lblAccount")
        Me.lblAccount.Name = "lblAccount"
        '
        'llCompany
        '
        resources.ApplyResources(Me.llCompany, "llCompany")
        Me.llCompany.Name = "llCompany"
        Me.llCompany.TabStop = True
        '
        'dtpUntil
        '
        resources.ApplyResources(Me.dtpUntil, "dtpUntil")
        Me.dtpUntil.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpUntil.Name = "dtpUntil"
        Me.dtpUntil.ShowUpDown = True
        '
        'lblUntil
        '
        resources.ApplyResources(Me.lblUntil, "lblUntil")
        Me.lblUntil.Name = "lblUntil"
        '
        'txtCompany
        '
        resources.ApplyResources(Me.txtCompany, "txtCompany")
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Tag = "1"
        '
        'lblReadyTime
        '
        resources.ApplyResources(Me.lblReadyTime, "lblReadyTime")
        Me.lblReadyTime.Name = "lblReadyTime"
        '
        'dtpReadyTime
        '
        resources.ApplyResources(Me.dtpReadyTime, "dtpReadyTime")
        Me.dtpReadyTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpReadyTime.Name = "dtpReadyTime"
        Me.dtpReadyTime.ShowUpDown = True
        '
        'lblContact
        '
        resources.ApplyResources(Me.lblContact, "lblContact")
        Me.lblContact.Name = "lblContact"
        '
        'txtContact
        '
        Me.tlpFields.SetColumnSpan(Me.txtContact, 4)
        resources.ApplyResources(Me.txtContact, "txtContact")
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Tag = "1"
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Name = "lblPhone"
        '
        'dtpPickupDate
        '
        resources.ApplyResources(Me.dtpPickupDate, "dtpPickupDate")
        Me.dtpPickupDate.Name = "dtpPickupDate"
        Me.dtpPickupDate.Tag = "1"
        '
        'txtPhone
        '
        resources.ApplyResources(Me.txtPhone, "txtPhone")
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Tag = "1"
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        Me.lblDate.Name = "lblDate"
        '
        'lblExtension
        '
        resources.ApplyResources(Me.lblExtension, "lblExtension")
        Me.lblExtension.Name = "lblExtension"
        '
        'cmbVehicles
        '
        resources.ApplyResources(Me.cmbVehicles, "cmbVehicles")
        Me.cmbVehicles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVehicles.FormattingEnabled = True
        Me.cmbVehicles.Name = "cmbVehicles"
        '
        'txtExtension
        '
        resources.ApplyResources(Me.txtExtension, "txtExtension")
        Me.txtExtension.Name = "txtExtension"
        '
        'lblVehicle
        '
        resources.ApplyResources(Me.lblVehicle, "lblVehicle")
        Me.lblVehicle.Name = "lblVehicle"
        '
        'lblMobile
        '
        resources.ApplyResources(Me.lblMobile, "lblMobile")
        Me.lblMobile.Name = "lblMobile"
        '
        'cmbLocations
        '
        resources.ApplyResources(Me.cmbLocations, "cmbLocations")
        Me.cmbLocations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocations.FormattingEnabled = True
        Me.cmbLocations.Name = "cmbLocations"
        Me.cmbLocations.Tag = "1"
        '
        'txtMobile
        '
        Me.tlpFields.SetColumnSpan(Me.txtMobile, 4)
        resources.ApplyResources(Me.txtMobile, "txtMobile")
        Me.txtMobile.Name = "txtMobile"
        '
        'lblLocation
        '
        resources.ApplyResources(Me.lblLocation, "lblLocation")
        Me.lblLocation.Name = "lblLocation"
        '
        'lblAddress
        '
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.Name = "lblAddress"
        '
        'txtEmail
        '
        Me.tlpFields.SetColumnSpan(Me.txtEmail, 4)
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.Name = "lblEmail"
        '
        'txtAddress
        '
        Me.tlpFields.SetColumnSpan(Me.txtAddress, 4)
        resources.ApplyResources(Me.txtAddress, "txtAddress")
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Tag = "1"
        '
        'lblCountry
        '
        resources.ApplyResources(Me.lblCountry, "lblCountry")
        Me.lblCountry.Name = "lblCountry"
        '
        'txtPostCode
        '
        resources.ApplyResources(Me.txtPostCode, "txtPostCode")
        Me.txtPostCode.Name = "txtPostCode"
        '
        'cmbCountries
        '
        resources.ApplyResources(Me.cmbCountries, "cmbCountries")
        Me.cmbCountries.FormattingEnabled = True
        Me.cmbCountries.Name = "cmbCountries"
        Me.cmbCountries.Tag = "1"
        '
        'lblPostCode
        '
        resources.ApplyResources(Me.lblPostCode, "lblPostCode")
        Me.lblPostCode.Name = "lblPostCode"
        '
        'lblState
        '
        resources.ApplyResources(Me.lblState, "lblState")
        Me.lblState.Name = "lblState"
        '
        'txtCity
        '
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Tag = "1"
        '
        'txtState
        '
        resources.ApplyResources(Me.txtState, "txtState")
        Me.txtState.Name = "txtState"
        '
        'lblCity
        '
        resources.ApplyResources(Me.lblCity, "lblCity")
        Me.lblCity.Name = "lblCity"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmPickup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcPickup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickup"
        Me.Ribbon = Me.rcPickup
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcPickup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpPickup.ResumeLayout(False)
        CType(Me.gcShipments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcShipments.ResumeLayout(False)
        CType(Me.grdShipments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdvShipments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcPickupDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcPickupDetails.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcPickup As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgPickup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tlpPickup As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcPickupDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ValidationProvider1 As ValidationProvider
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents llCompany As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents txtExtension As System.Windows.Forms.TextBox
    Friend WithEvents lblExtension As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents cmbCountries As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPostCode As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents cmbLocations As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents cmbVehicles As System.Windows.Forms.ComboBox
    Friend WithEvents lblVehicle As System.Windows.Forms.Label
    Friend WithEvents lblReadyTime As System.Windows.Forms.Label
    Friend WithEvents dtpUntil As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpReadyTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpPickupDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblUntil As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents txtInstructions As System.Windows.Forms.TextBox
    Friend WithEvents gcShipments As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grdShipments As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdvShipments As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colWaybill_No As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRcpt_Name As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colShpt_Weight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colWeight_Unit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
End Class
