<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShipmentEntry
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
    'Do not modify it Using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.tlpShipmentEntry = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpRightside = New System.Windows.Forms.TableLayoutPanel()
        Me.gcBillingAccount = New DevExpress.XtraEditors.GroupControl()
        Me.tlpBillAccount = New System.Windows.Forms.TableLayoutPanel()
        Me.lstAccounts = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbPaymentMethod = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gcShipmentInformation = New DevExpress.XtraEditors.GroupControl()
        Me.tlpShipmentInformation = New System.Windows.Forms.TableLayoutPanel()
        Me.txtShptComment = New System.Windows.Forms.TextBox()
        Me._lblshpt_8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblChgblWgt = New System.Windows.Forms.Label()
        Me.txtVolume = New System.Windows.Forms.TextBox()
        Me.lblTotalVolume = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPieces = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtShptDescription = New System.Windows.Forms.TextBox()
        Me._lblshpt_7 = New System.Windows.Forms.Label()
        Me.cmbCustomsCurrency = New System.Windows.Forms.ComboBox()
        Me.txtCustomsVlu = New System.Windows.Forms.TextBox()
        Me.lblshptVlu = New System.Windows.Forms.Label()
        Me.cmbCODCurrency = New System.Windows.Forms.ComboBox()
        Me.txtCODVlu = New System.Windows.Forms.TextBox()
        Me._lblshpt_10 = New System.Windows.Forms.Label()
        Me.lstServices = New System.Windows.Forms.CheckedListBox()
        Me.lblServices = New System.Windows.Forms.Label()
        Me.txtShipmentReference = New System.Windows.Forms.TextBox()
        Me.lblShipmentReference = New System.Windows.Forms.Label()
        Me.txtShipmentNumber = New System.Windows.Forms.TextBox()
        Me.lblShipmentNumber = New System.Windows.Forms.Label()
        Me.tlpLeftSide = New System.Windows.Forms.TableLayoutPanel()
        Me.gcReceiverDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpReceiverDetails = New System.Windows.Forms.TableLayoutPanel()
        Me.txtUniCnsgnAddress2 = New System.Windows.Forms.TextBox()
        Me.txtUniCnsgnAddress = New System.Windows.Forms.TextBox()
        Me.chk_NotifyReceiverReceiving = New System.Windows.Forms.CheckBox()
        Me.chk_NotifyReceiverShipping = New System.Windows.Forms.CheckBox()
        Me.chk_SaveConsignee = New System.Windows.Forms.CheckBox()
        Me._txtCnsgnInfo_11 = New System.Windows.Forms.TextBox()
        Me._lblConsignee_9 = New System.Windows.Forms.Label()
        Me.txtCnsgnAccount = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_10 = New System.Windows.Forms.TextBox()
        Me._lblConsignee_8 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRcptPhone1 = New System.Windows.Forms.TextBox()
        Me._lblConsignee_6 = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_5 = New System.Windows.Forms.TextBox()
        Me._lblConsignee_4 = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_6 = New System.Windows.Forms.TextBox()
        Me._lblConsignee_10 = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_4 = New System.Windows.Forms.TextBox()
        Me.lblAddressLookup = New System.Windows.Forms.LinkLabel()
        Me.cmbCnsgnCountry = New System.Windows.Forms.ComboBox()
        Me._lblConsignee_5 = New System.Windows.Forms.Label()
        Me._lblConsignee_2 = New System.Windows.Forms.Label()
        Me.txtUniCnsgnDeptComp = New System.Windows.Forms.TextBox()
        Me._lblConsignee_1 = New System.Windows.Forms.Label()
        Me.txtUniCnsgnName = New System.Windows.Forms.TextBox()
        Me.lblConsName = New System.Windows.Forms.LinkLabel()
        Me.txtCnsgnRef = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._txtCnsgnInfo_12 = New System.Windows.Forms.TextBox()
        Me._lblConsignee_0 = New System.Windows.Forms.Label()
        Me._lblConsignee_2_2 = New System.Windows.Forms.Label()
        Me.gcShipperDetails = New DevExpress.XtraEditors.GroupControl()
        Me.tlpShipperDetails = New System.Windows.Forms.TableLayoutPanel()
        Me.txtUniShprAddr2 = New System.Windows.Forms.TextBox()
        Me.txtUniShprAddr = New System.Windows.Forms.TextBox()
        Me.chk_NotifyShprDelivery = New System.Windows.Forms.CheckBox()
        Me.chk_NotifyShprShipping = New System.Windows.Forms.CheckBox()
        Me.chk_SaveShipper = New System.Windows.Forms.CheckBox()
        Me._txtShprInfo_13 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me._txtShprInfo_8 = New System.Windows.Forms.TextBox()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._txtShprInfo_9 = New System.Windows.Forms.TextBox()
        Me._Label1_12 = New System.Windows.Forms.Label()
        Me._txtShprInfo_7 = New System.Windows.Forms.TextBox()
        Me.llShipperCity = New System.Windows.Forms.LinkLabel()
        Me.cmbShipperCountry = New System.Windows.Forms.ComboBox()
        Me.lblShipperCountry = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._txtShprInfo_11 = New System.Windows.Forms.TextBox()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me.txtUniShprContName = New System.Windows.Forms.TextBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me.cmbShipperDepartments = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbShipperReferences = New System.Windows.Forms.ComboBox()
        Me.llReference = New System.Windows.Forms.LinkLabel()
        Me.txtUniShprName = New System.Windows.Forms.TextBox()
        Me.lblShprName = New System.Windows.Forms.LinkLabel()
        Me.txtShprAcct = New System.Windows.Forms.TextBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.lblShprAddr2 = New System.Windows.Forms.Label()
        Me.llReference2 = New System.Windows.Forms.LinkLabel()
        Me.cmbShipperReference2 = New System.Windows.Forms.ComboBox()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpShipmentEntry.SuspendLayout()
        Me.tlpRightside.SuspendLayout()
        CType(Me.gcBillingAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBillingAccount.SuspendLayout()
        Me.tlpBillAccount.SuspendLayout()
        CType(Me.gcShipmentInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcShipmentInformation.SuspendLayout()
        Me.tlpShipmentInformation.SuspendLayout()
        Me.tlpLeftSide.SuspendLayout()
        CType(Me.gcReceiverDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcReceiverDetails.SuspendLayout()
        Me.tlpReceiverDetails.SuspendLayout()
        CType(Me.gcShipperDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcShipperDetails.SuspendLayout()
        Me.tlpShipperDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RibbonControl.MaxItemId = 1
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(808, 143)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "RibbonPage1"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "RibbonPageGroup1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 578)
        Me.RibbonStatusBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(808, 31)
        '
        'tlpShipmentEntry
        '
        Me.tlpShipmentEntry.ColumnCount = 2
        Me.tlpShipmentEntry.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpShipmentEntry.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpShipmentEntry.Controls.Add(Me.tlpRightside, 1, 0)
        Me.tlpShipmentEntry.Controls.Add(Me.tlpLeftSide, 0, 0)
        Me.tlpShipmentEntry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpShipmentEntry.Location = New System.Drawing.Point(0, 143)
        Me.tlpShipmentEntry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpShipmentEntry.Name = "tlpShipmentEntry"
        Me.tlpShipmentEntry.RowCount = 1
        Me.tlpShipmentEntry.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpShipmentEntry.Size = New System.Drawing.Size(808, 435)
        Me.tlpShipmentEntry.TabIndex = 2
        '
        'tlpRightside
        '
        Me.tlpRightside.ColumnCount = 1
        Me.tlpRightside.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpRightside.Controls.Add(Me.gcBillingAccount, 0, 0)
        Me.tlpRightside.Controls.Add(Me.gcShipmentInformation, 0, 1)
        Me.tlpRightside.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpRightside.Location = New System.Drawing.Point(407, 2)
        Me.tlpRightside.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpRightside.Name = "tlpRightside"
        Me.tlpRightside.RowCount = 2
        Me.tlpRightside.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.tlpRightside.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 83.0!))
        Me.tlpRightside.Size = New System.Drawing.Size(398, 431)
        Me.tlpRightside.TabIndex = 1
        '
        'gcBillingAccount
        '
        Me.gcBillingAccount.AppearanceCaption.Options.UseTextOptions = True
        Me.gcBillingAccount.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcBillingAccount.Controls.Add(Me.tlpBillAccount)
        Me.gcBillingAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcBillingAccount.Location = New System.Drawing.Point(3, 2)
        Me.gcBillingAccount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcBillingAccount.Name = "gcBillingAccount"
        Me.gcBillingAccount.Size = New System.Drawing.Size(392, 69)
        Me.gcBillingAccount.TabIndex = 0
        Me.gcBillingAccount.Text = "Billing Account"
        '
        'tlpBillAccount
        '
        Me.tlpBillAccount.ColumnCount = 3
        Me.tlpBillAccount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpBillAccount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.tlpBillAccount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpBillAccount.Controls.Add(Me.lstAccounts, 1, 1)
        Me.tlpBillAccount.Controls.Add(Me.Label8, 0, 1)
        Me.tlpBillAccount.Controls.Add(Me.cmbPaymentMethod, 1, 0)
        Me.tlpBillAccount.Controls.Add(Me.Label6, 0, 0)
        Me.tlpBillAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBillAccount.Location = New System.Drawing.Point(2, 20)
        Me.tlpBillAccount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpBillAccount.Name = "tlpBillAccount"
        Me.tlpBillAccount.RowCount = 2
        Me.tlpBillAccount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBillAccount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBillAccount.Size = New System.Drawing.Size(388, 47)
        Me.tlpBillAccount.TabIndex = 0
        '
        'lstAccounts
        '
        Me.lstAccounts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.lstAccounts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.lstAccounts.DisplayMember = "Number"
        Me.lstAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstAccounts.FormattingEnabled = True
        Me.lstAccounts.Location = New System.Drawing.Point(119, 25)
        Me.lstAccounts.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstAccounts.Name = "lstAccounts"
        Me.lstAccounts.Size = New System.Drawing.Size(246, 21)
        Me.lstAccounts.TabIndex = 4
        Me.lstAccounts.Tag = "1"
        Me.lstAccounts.ValueMember = "Number"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(3, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 24)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Account"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPaymentMethod
        '
        Me.cmbPaymentMethod.DisplayMember = "Method_Description"
        Me.cmbPaymentMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPaymentMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaymentMethod.FormattingEnabled = True
        Me.cmbPaymentMethod.Location = New System.Drawing.Point(119, 2)
        Me.cmbPaymentMethod.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPaymentMethod.Name = "cmbPaymentMethod"
        Me.cmbPaymentMethod.Size = New System.Drawing.Size(246, 21)
        Me.cmbPaymentMethod.TabIndex = 2
        Me.cmbPaymentMethod.ValueMember = "Id"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 23)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Payment"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gcShipmentInformation
        '
        Me.gcShipmentInformation.AppearanceCaption.Options.UseTextOptions = True
        Me.gcShipmentInformation.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcShipmentInformation.Controls.Add(Me.tlpShipmentInformation)
        Me.gcShipmentInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcShipmentInformation.Location = New System.Drawing.Point(3, 75)
        Me.gcShipmentInformation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcShipmentInformation.Name = "gcShipmentInformation"
        Me.gcShipmentInformation.Size = New System.Drawing.Size(392, 354)
        Me.gcShipmentInformation.TabIndex = 1
        Me.gcShipmentInformation.Text = "Shipment Information"
        '
        'tlpShipmentInformation
        '
        Me.tlpShipmentInformation.ColumnCount = 4
        Me.tlpShipmentInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpShipmentInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.5!))
        Me.tlpShipmentInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.5!))
        Me.tlpShipmentInformation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.Controls.Add(Me.txtShptComment, 1, 10)
        Me.tlpShipmentInformation.Controls.Add(Me._lblshpt_8, 0, 10)
        Me.tlpShipmentInformation.Controls.Add(Me.TextBox2, 1, 9)
        Me.tlpShipmentInformation.Controls.Add(Me.lblChgblWgt, 0, 9)
        Me.tlpShipmentInformation.Controls.Add(Me.txtVolume, 1, 8)
        Me.tlpShipmentInformation.Controls.Add(Me.lblTotalVolume, 0, 8)
        Me.tlpShipmentInformation.Controls.Add(Me.Label1, 2, 7)
        Me.tlpShipmentInformation.Controls.Add(Me.txtWeight, 1, 7)
        Me.tlpShipmentInformation.Controls.Add(Me.Label2, 0, 7)
        Me.tlpShipmentInformation.Controls.Add(Me.txtPieces, 1, 6)
        Me.tlpShipmentInformation.Controls.Add(Me.Label3, 0, 6)
        Me.tlpShipmentInformation.Controls.Add(Me.txtShptDescription, 1, 5)
        Me.tlpShipmentInformation.Controls.Add(Me._lblshpt_7, 0, 5)
        Me.tlpShipmentInformation.Controls.Add(Me.cmbCustomsCurrency, 2, 4)
        Me.tlpShipmentInformation.Controls.Add(Me.txtCustomsVlu, 1, 4)
        Me.tlpShipmentInformation.Controls.Add(Me.lblshptVlu, 0, 4)
        Me.tlpShipmentInformation.Controls.Add(Me.cmbCODCurrency, 2, 3)
        Me.tlpShipmentInformation.Controls.Add(Me.txtCODVlu, 1, 3)
        Me.tlpShipmentInformation.Controls.Add(Me._lblshpt_10, 0, 3)
        Me.tlpShipmentInformation.Controls.Add(Me.lstServices, 1, 2)
        Me.tlpShipmentInformation.Controls.Add(Me.lblServices, 0, 2)
        Me.tlpShipmentInformation.Controls.Add(Me.txtShipmentReference, 1, 1)
        Me.tlpShipmentInformation.Controls.Add(Me.lblShipmentReference, 0, 1)
        Me.tlpShipmentInformation.Controls.Add(Me.txtShipmentNumber, 1, 0)
        Me.tlpShipmentInformation.Controls.Add(Me.lblShipmentNumber, 0, 0)
        Me.tlpShipmentInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpShipmentInformation.Location = New System.Drawing.Point(2, 20)
        Me.tlpShipmentInformation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpShipmentInformation.Name = "tlpShipmentInformation"
        Me.tlpShipmentInformation.RowCount = 11
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.5!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpShipmentInformation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.5!))
        Me.tlpShipmentInformation.Size = New System.Drawing.Size(388, 332)
        Me.tlpShipmentInformation.TabIndex = 0
        '
        'txtShptComment
        '
        Me.txtShptComment.AcceptsReturn = True
        Me.txtShptComment.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShptComment, 2)
        Me.txtShptComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShptComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShptComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShptComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShptComment.Location = New System.Drawing.Point(119, 237)
        Me.txtShptComment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtShptComment.MaxLength = 150
        Me.txtShptComment.Multiline = True
        Me.txtShptComment.Name = "txtShptComment"
        Me.txtShptComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShptComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtShptComment.Size = New System.Drawing.Size(246, 93)
        Me.txtShptComment.TabIndex = 119
        Me.txtShptComment.Tag = "WBShpt"
        '
        '_lblshpt_8
        '
        Me._lblshpt_8.AutoSize = True
        Me._lblshpt_8.BackColor = System.Drawing.Color.Transparent
        Me._lblshpt_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblshpt_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblshpt_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblshpt_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblshpt_8.Location = New System.Drawing.Point(3, 235)
        Me._lblshpt_8.Name = "_lblshpt_8"
        Me._lblshpt_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblshpt_8.Size = New System.Drawing.Size(110, 97)
        Me._lblshpt_8.TabIndex = 118
        Me._lblshpt_8.Text = "Remarks"
        Me._lblshpt_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Red
        Me.TextBox2.Location = New System.Drawing.Point(119, 221)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        Me.TextBox2.TabIndex = 117
        '
        'lblChgblWgt
        '
        Me.lblChgblWgt.AutoSize = True
        Me.lblChgblWgt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblChgblWgt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChgblWgt.Location = New System.Drawing.Point(3, 219)
        Me.lblChgblWgt.Name = "lblChgblWgt"
        Me.lblChgblWgt.Size = New System.Drawing.Size(110, 16)
        Me.lblChgblWgt.TabIndex = 116
        Me.lblChgblWgt.Text = "Chargeable Weight"
        Me.lblChgblWgt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVolume
        '
        Me.txtVolume.AcceptsReturn = True
        Me.txtVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVolume.Enabled = False
        Me.txtVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolume.Location = New System.Drawing.Point(119, 205)
        Me.txtVolume.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtVolume.MaxLength = 6
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolume.Size = New System.Drawing.Size(120, 20)
        Me.txtVolume.TabIndex = 115
        Me.txtVolume.Text = " "
        '
        'lblTotalVolume
        '
        Me.lblTotalVolume.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.lblTotalVolume.AutoSize = True
        Me.lblTotalVolume.Enabled = False
        Me.lblTotalVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVolume.Location = New System.Drawing.Point(3, 203)
        Me.lblTotalVolume.Name = "lblTotalVolume"
        Me.lblTotalVolume.Size = New System.Drawing.Size(110, 16)
        Me.lblTotalVolume.TabIndex = 114
        Me.lblTotalVolume.TabStop = True
        Me.lblTotalVolume.Text = "Volumetric Weight"
        Me.lblTotalVolume.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(245, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWeight
        '
        Me.txtWeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWeight.Location = New System.Drawing.Point(119, 189)
        Me.txtWeight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtWeight.MaxLength = 6
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(120, 20)
        Me.txtWeight.TabIndex = 107
        Me.txtWeight.Tag = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Weight"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPieces
        '
        Me.txtPieces.BackColor = System.Drawing.SystemColors.Window
        Me.txtPieces.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPieces.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPieces.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPieces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPieces.Location = New System.Drawing.Point(119, 173)
        Me.txtPieces.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPieces.MaxLength = 4
        Me.txtPieces.Name = "txtPieces"
        Me.txtPieces.Size = New System.Drawing.Size(120, 20)
        Me.txtPieces.TabIndex = 105
        Me.txtPieces.Tag = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(3, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "Pieces"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShptDescription
        '
        Me.txtShptDescription.AcceptsReturn = True
        Me.txtShptDescription.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShptDescription, 2)
        Me.txtShptDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShptDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShptDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShptDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShptDescription.Location = New System.Drawing.Point(119, 157)
        Me.txtShptDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtShptDescription.MaxLength = 250
        Me.txtShptDescription.Name = "txtShptDescription"
        Me.txtShptDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShptDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtShptDescription.Size = New System.Drawing.Size(246, 20)
        Me.txtShptDescription.TabIndex = 103
        Me.txtShptDescription.Tag = "1"
        '
        '_lblshpt_7
        '
        Me._lblshpt_7.AutoSize = True
        Me._lblshpt_7.BackColor = System.Drawing.Color.Transparent
        Me._lblshpt_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblshpt_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblshpt_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblshpt_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblshpt_7.Location = New System.Drawing.Point(3, 155)
        Me._lblshpt_7.Name = "_lblshpt_7"
        Me._lblshpt_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblshpt_7.Size = New System.Drawing.Size(110, 16)
        Me._lblshpt_7.TabIndex = 102
        Me._lblshpt_7.Text = "Description"
        Me._lblshpt_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCustomsCurrency
        '
        Me.cmbCustomsCurrency.DisplayMember = "Id"
        Me.cmbCustomsCurrency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCustomsCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomsCurrency.Enabled = False
        Me.cmbCustomsCurrency.FormattingEnabled = True
        Me.cmbCustomsCurrency.Location = New System.Drawing.Point(245, 141)
        Me.cmbCustomsCurrency.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbCustomsCurrency.Name = "cmbCustomsCurrency"
        Me.cmbCustomsCurrency.Size = New System.Drawing.Size(120, 21)
        Me.cmbCustomsCurrency.TabIndex = 101
        Me.cmbCustomsCurrency.ValueMember = "Id"
        '
        'txtCustomsVlu
        '
        Me.txtCustomsVlu.AcceptsReturn = True
        Me.txtCustomsVlu.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomsVlu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomsVlu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCustomsVlu.Enabled = False
        Me.txtCustomsVlu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomsVlu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomsVlu.Location = New System.Drawing.Point(119, 141)
        Me.txtCustomsVlu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCustomsVlu.MaxLength = 9
        Me.txtCustomsVlu.Name = "txtCustomsVlu"
        Me.txtCustomsVlu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomsVlu.Size = New System.Drawing.Size(120, 20)
        Me.txtCustomsVlu.TabIndex = 100
        Me.txtCustomsVlu.Tag = "Waybill"
        Me.txtCustomsVlu.Text = "0"
        '
        'lblshptVlu
        '
        Me.lblshptVlu.AutoSize = True
        Me.lblshptVlu.BackColor = System.Drawing.Color.Transparent
        Me.lblshptVlu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblshptVlu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblshptVlu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblshptVlu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblshptVlu.Location = New System.Drawing.Point(3, 139)
        Me.lblshptVlu.Name = "lblshptVlu"
        Me.lblshptVlu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblshptVlu.Size = New System.Drawing.Size(110, 16)
        Me.lblshptVlu.TabIndex = 99
        Me.lblshptVlu.Text = "Customs Value"
        Me.lblshptVlu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCODCurrency
        '
        Me.cmbCODCurrency.DisplayMember = "Id"
        Me.cmbCODCurrency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCODCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCODCurrency.FormattingEnabled = True
        Me.cmbCODCurrency.Location = New System.Drawing.Point(245, 125)
        Me.cmbCODCurrency.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbCODCurrency.Name = "cmbCODCurrency"
        Me.cmbCODCurrency.Size = New System.Drawing.Size(120, 21)
        Me.cmbCODCurrency.TabIndex = 98
        Me.cmbCODCurrency.ValueMember = "Id"
        '
        'txtCODVlu
        '
        Me.txtCODVlu.AcceptsReturn = True
        Me.txtCODVlu.BackColor = System.Drawing.SystemColors.Window
        Me.txtCODVlu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCODVlu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCODVlu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCODVlu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCODVlu.Location = New System.Drawing.Point(119, 125)
        Me.txtCODVlu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCODVlu.MaxLength = 9
        Me.txtCODVlu.Name = "txtCODVlu"
        Me.txtCODVlu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCODVlu.Size = New System.Drawing.Size(120, 20)
        Me.txtCODVlu.TabIndex = 97
        Me.txtCODVlu.Text = "0"
        '
        '_lblshpt_10
        '
        Me._lblshpt_10.AutoSize = True
        Me._lblshpt_10.BackColor = System.Drawing.Color.Transparent
        Me._lblshpt_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblshpt_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblshpt_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblshpt_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblshpt_10.Location = New System.Drawing.Point(3, 123)
        Me._lblshpt_10.Name = "_lblshpt_10"
        Me._lblshpt_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblshpt_10.Size = New System.Drawing.Size(110, 16)
        Me._lblshpt_10.TabIndex = 96
        Me._lblshpt_10.Text = "COD Value"
        Me._lblshpt_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstServices
        '
        Me.tlpShipmentInformation.SetColumnSpan(Me.lstServices, 2)
        Me.lstServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstServices.FormattingEnabled = True
        Me.lstServices.Location = New System.Drawing.Point(119, 34)
        Me.lstServices.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lstServices.Name = "lstServices"
        Me.lstServices.Size = New System.Drawing.Size(246, 87)
        Me.lstServices.TabIndex = 95
        '
        'lblServices
        '
        Me.lblServices.AutoSize = True
        Me.lblServices.BackColor = System.Drawing.Color.Transparent
        Me.lblServices.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblServices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblServices.Location = New System.Drawing.Point(3, 32)
        Me.lblServices.Name = "lblServices"
        Me.lblServices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblServices.Size = New System.Drawing.Size(110, 91)
        Me.lblServices.TabIndex = 94
        Me.lblServices.Text = "Added Services"
        Me.lblServices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipmentReference
        '
        Me.txtShipmentReference.AcceptsReturn = True
        Me.txtShipmentReference.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShipmentReference, 2)
        Me.txtShipmentReference.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipmentReference.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShipmentReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipmentReference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipmentReference.Location = New System.Drawing.Point(119, 18)
        Me.txtShipmentReference.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtShipmentReference.MaxLength = 50
        Me.txtShipmentReference.Name = "txtShipmentReference"
        Me.txtShipmentReference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipmentReference.Size = New System.Drawing.Size(246, 20)
        Me.txtShipmentReference.TabIndex = 90
        Me.txtShipmentReference.Tag = "WBShpt"
        '
        'lblShipmentReference
        '
        Me.lblShipmentReference.AutoSize = True
        Me.lblShipmentReference.BackColor = System.Drawing.Color.Transparent
        Me.lblShipmentReference.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipmentReference.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipmentReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShipmentReference.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipmentReference.Location = New System.Drawing.Point(3, 16)
        Me.lblShipmentReference.Name = "lblShipmentReference"
        Me.lblShipmentReference.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShipmentReference.Size = New System.Drawing.Size(110, 16)
        Me.lblShipmentReference.TabIndex = 89
        Me.lblShipmentReference.Text = "Reference"
        Me.lblShipmentReference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipmentNumber
        '
        Me.tlpShipmentInformation.SetColumnSpan(Me.txtShipmentNumber, 2)
        Me.txtShipmentNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtShipmentNumber.Location = New System.Drawing.Point(119, 2)
        Me.txtShipmentNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtShipmentNumber.MaxLength = 50
        Me.txtShipmentNumber.Name = "txtShipmentNumber"
        Me.txtShipmentNumber.Size = New System.Drawing.Size(246, 21)
        Me.txtShipmentNumber.TabIndex = 88
        '
        'lblShipmentNumber
        '
        Me.lblShipmentNumber.AutoSize = True
        Me.lblShipmentNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblShipmentNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipmentNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipmentNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShipmentNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipmentNumber.Location = New System.Drawing.Point(3, 0)
        Me.lblShipmentNumber.Name = "lblShipmentNumber"
        Me.lblShipmentNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShipmentNumber.Size = New System.Drawing.Size(110, 16)
        Me.lblShipmentNumber.TabIndex = 87
        Me.lblShipmentNumber.Text = "AWB Number"
        Me.lblShipmentNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlpLeftSide
        '
        Me.tlpLeftSide.ColumnCount = 1
        Me.tlpLeftSide.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLeftSide.Controls.Add(Me.gcReceiverDetails, 0, 1)
        Me.tlpLeftSide.Controls.Add(Me.gcShipperDetails, 0, 0)
        Me.tlpLeftSide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLeftSide.Location = New System.Drawing.Point(3, 2)
        Me.tlpLeftSide.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpLeftSide.Name = "tlpLeftSide"
        Me.tlpLeftSide.RowCount = 2
        Me.tlpLeftSide.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.0!))
        Me.tlpLeftSide.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.0!))
        Me.tlpLeftSide.Size = New System.Drawing.Size(398, 431)
        Me.tlpLeftSide.TabIndex = 0
        '
        'gcReceiverDetails
        '
        Me.gcReceiverDetails.AppearanceCaption.Options.UseTextOptions = True
        Me.gcReceiverDetails.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcReceiverDetails.Controls.Add(Me.tlpReceiverDetails)
        Me.gcReceiverDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcReceiverDetails.Location = New System.Drawing.Point(3, 208)
        Me.gcReceiverDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcReceiverDetails.Name = "gcReceiverDetails"
        Me.gcReceiverDetails.Size = New System.Drawing.Size(392, 221)
        Me.gcReceiverDetails.TabIndex = 1
        Me.gcReceiverDetails.Text = "Receiver Details"
        '
        'tlpReceiverDetails
        '
        Me.tlpReceiverDetails.ColumnCount = 6
        Me.tlpReceiverDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpReceiverDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.0!))
        Me.tlpReceiverDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.tlpReceiverDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpReceiverDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.0!))
        Me.tlpReceiverDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.tlpReceiverDetails.Controls.Add(Me.txtUniCnsgnAddress2, 1, 3)
        Me.tlpReceiverDetails.Controls.Add(Me.txtUniCnsgnAddress, 1, 2)
        Me.tlpReceiverDetails.Controls.Add(Me.chk_NotifyReceiverReceiving, 3, 10)
        Me.tlpReceiverDetails.Controls.Add(Me.chk_NotifyReceiverShipping, 0, 10)
        Me.tlpReceiverDetails.Controls.Add(Me.chk_SaveConsignee, 0, 9)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_11, 1, 8)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_9, 0, 8)
        Me.tlpReceiverDetails.Controls.Add(Me.txtCnsgnAccount, 4, 7)
        Me.tlpReceiverDetails.Controls.Add(Me.Label9, 3, 7)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_10, 1, 7)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_8, 0, 7)
        Me.tlpReceiverDetails.Controls.Add(Me.TextBox1, 4, 6)
        Me.tlpReceiverDetails.Controls.Add(Me.Label7, 3, 6)
        Me.tlpReceiverDetails.Controls.Add(Me.txtRcptPhone1, 1, 6)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_6, 0, 6)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_5, 4, 5)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_4, 3, 5)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_6, 1, 5)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_10, 0, 5)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_4, 4, 4)
        Me.tlpReceiverDetails.Controls.Add(Me.lblAddressLookup, 3, 4)
        Me.tlpReceiverDetails.Controls.Add(Me.cmbCnsgnCountry, 1, 4)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_5, 0, 4)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_2, 0, 2)
        Me.tlpReceiverDetails.Controls.Add(Me.txtUniCnsgnDeptComp, 4, 1)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_1, 3, 1)
        Me.tlpReceiverDetails.Controls.Add(Me.txtUniCnsgnName, 1, 1)
        Me.tlpReceiverDetails.Controls.Add(Me.lblConsName, 0, 1)
        Me.tlpReceiverDetails.Controls.Add(Me.txtCnsgnRef, 4, 0)
        Me.tlpReceiverDetails.Controls.Add(Me.Label5, 3, 0)
        Me.tlpReceiverDetails.Controls.Add(Me._txtCnsgnInfo_12, 1, 0)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_0, 0, 0)
        Me.tlpReceiverDetails.Controls.Add(Me._lblConsignee_2_2, 0, 3)
        Me.tlpReceiverDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpReceiverDetails.Location = New System.Drawing.Point(2, 20)
        Me.tlpReceiverDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpReceiverDetails.Name = "tlpReceiverDetails"
        Me.tlpReceiverDetails.RowCount = 11
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpReceiverDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090091!))
        Me.tlpReceiverDetails.Size = New System.Drawing.Size(388, 199)
        Me.tlpReceiverDetails.TabIndex = 3
        '
        'txtUniCnsgnAddress2
        '
        Me.tlpReceiverDetails.SetColumnSpan(Me.txtUniCnsgnAddress2, 4)
        Me.txtUniCnsgnAddress2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniCnsgnAddress2.Location = New System.Drawing.Point(80, 56)
        Me.txtUniCnsgnAddress2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniCnsgnAddress2.MaxLength = 255
        Me.txtUniCnsgnAddress2.Name = "txtUniCnsgnAddress2"
        Me.txtUniCnsgnAddress2.Size = New System.Drawing.Size(286, 21)
        Me.txtUniCnsgnAddress2.TabIndex = 12
        '
        'txtUniCnsgnAddress
        '
        Me.tlpReceiverDetails.SetColumnSpan(Me.txtUniCnsgnAddress, 4)
        Me.txtUniCnsgnAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniCnsgnAddress.Location = New System.Drawing.Point(80, 38)
        Me.txtUniCnsgnAddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniCnsgnAddress.MaxLength = 255
        Me.txtUniCnsgnAddress.Name = "txtUniCnsgnAddress"
        Me.txtUniCnsgnAddress.Size = New System.Drawing.Size(286, 21)
        Me.txtUniCnsgnAddress.TabIndex = 10
        Me.txtUniCnsgnAddress.Tag = "1"
        '
        'chk_NotifyReceiverReceiving
        '
        Me.chk_NotifyReceiverReceiving.AutoSize = True
        Me.tlpReceiverDetails.SetColumnSpan(Me.chk_NotifyReceiverReceiving, 3)
        Me.chk_NotifyReceiverReceiving.Location = New System.Drawing.Point(195, 182)
        Me.chk_NotifyReceiverReceiving.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_NotifyReceiverReceiving.Name = "chk_NotifyReceiverReceiving"
        Me.chk_NotifyReceiverReceiving.Size = New System.Drawing.Size(170, 15)
        Me.chk_NotifyReceiverReceiving.TabIndex = 33
        Me.chk_NotifyReceiverReceiving.Text = "Notify Receiver Upon Delivery"
        Me.chk_NotifyReceiverReceiving.UseVisualStyleBackColor = True
        '
        'chk_NotifyReceiverShipping
        '
        Me.chk_NotifyReceiverShipping.AutoSize = True
        Me.tlpReceiverDetails.SetColumnSpan(Me.chk_NotifyReceiverShipping, 3)
        Me.chk_NotifyReceiverShipping.Location = New System.Drawing.Point(3, 182)
        Me.chk_NotifyReceiverShipping.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_NotifyReceiverShipping.Name = "chk_NotifyReceiverShipping"
        Me.chk_NotifyReceiverShipping.Size = New System.Drawing.Size(171, 15)
        Me.chk_NotifyReceiverShipping.TabIndex = 32
        Me.chk_NotifyReceiverShipping.Text = "Notify Receiver Upon Shipping"
        Me.chk_NotifyReceiverShipping.UseVisualStyleBackColor = True
        '
        'chk_SaveConsignee
        '
        Me.chk_SaveConsignee.AutoSize = True
        Me.tlpReceiverDetails.SetColumnSpan(Me.chk_SaveConsignee, 2)
        Me.chk_SaveConsignee.Location = New System.Drawing.Point(3, 164)
        Me.chk_SaveConsignee.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_SaveConsignee.Name = "chk_SaveConsignee"
        Me.chk_SaveConsignee.Size = New System.Drawing.Size(133, 14)
        Me.chk_SaveConsignee.TabIndex = 31
        Me.chk_SaveConsignee.Text = "Save To Address book"
        Me.chk_SaveConsignee.UseVisualStyleBackColor = True
        '
        '_txtCnsgnInfo_11
        '
        Me._txtCnsgnInfo_11.AcceptsReturn = True
        Me._txtCnsgnInfo_11.BackColor = System.Drawing.SystemColors.Window
        Me.tlpReceiverDetails.SetColumnSpan(Me._txtCnsgnInfo_11, 4)
        Me._txtCnsgnInfo_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_11.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtCnsgnInfo_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCnsgnInfo_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_11.Location = New System.Drawing.Point(80, 146)
        Me._txtCnsgnInfo_11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtCnsgnInfo_11.MaxLength = 50
        Me._txtCnsgnInfo_11.Name = "_txtCnsgnInfo_11"
        Me._txtCnsgnInfo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCnsgnInfo_11.Size = New System.Drawing.Size(286, 20)
        Me._txtCnsgnInfo_11.TabIndex = 30
        Me._txtCnsgnInfo_11.Tag = "128"
        '
        '_lblConsignee_9
        '
        Me._lblConsignee_9.AutoSize = True
        Me._lblConsignee_9.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_9.Location = New System.Drawing.Point(3, 144)
        Me._lblConsignee_9.Name = "_lblConsignee_9"
        Me._lblConsignee_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_9.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_9.TabIndex = 29
        Me._lblConsignee_9.Text = "Email"
        Me._lblConsignee_9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCnsgnAccount
        '
        Me.txtCnsgnAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCnsgnAccount.Enabled = False
        Me.txtCnsgnAccount.Location = New System.Drawing.Point(272, 128)
        Me.txtCnsgnAccount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCnsgnAccount.Name = "txtCnsgnAccount"
        Me.txtCnsgnAccount.Size = New System.Drawing.Size(94, 21)
        Me.txtCnsgnAccount.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(195, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 18)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Account"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtCnsgnInfo_10
        '
        Me._txtCnsgnInfo_10.AcceptsReturn = True
        Me._txtCnsgnInfo_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtCnsgnInfo_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCnsgnInfo_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_10.Location = New System.Drawing.Point(80, 128)
        Me._txtCnsgnInfo_10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtCnsgnInfo_10.MaxLength = 25
        Me._txtCnsgnInfo_10.Name = "_txtCnsgnInfo_10"
        Me._txtCnsgnInfo_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCnsgnInfo_10.Size = New System.Drawing.Size(94, 20)
        Me._txtCnsgnInfo_10.TabIndex = 26
        Me._txtCnsgnInfo_10.Tag = "Waybill"
        '
        '_lblConsignee_8
        '
        Me._lblConsignee_8.AutoSize = True
        Me._lblConsignee_8.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_8.Location = New System.Drawing.Point(3, 126)
        Me._lblConsignee_8.Name = "_lblConsignee_8"
        Me._lblConsignee_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_8.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_8.TabIndex = 25
        Me._lblConsignee_8.Text = "Fax"
        Me._lblConsignee_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(272, 110)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.MaxLength = 25
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(94, 21)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Tag = "256"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(195, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 18)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Phone 2"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRcptPhone1
        '
        Me.txtRcptPhone1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRcptPhone1.Location = New System.Drawing.Point(80, 110)
        Me.txtRcptPhone1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtRcptPhone1.MaxLength = 25
        Me.txtRcptPhone1.Name = "txtRcptPhone1"
        Me.txtRcptPhone1.Size = New System.Drawing.Size(94, 21)
        Me.txtRcptPhone1.TabIndex = 22
        Me.txtRcptPhone1.Tag = "257"
        '
        '_lblConsignee_6
        '
        Me._lblConsignee_6.AutoSize = True
        Me._lblConsignee_6.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_6.Location = New System.Drawing.Point(3, 108)
        Me._lblConsignee_6.Name = "_lblConsignee_6"
        Me._lblConsignee_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_6.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_6.TabIndex = 21
        Me._lblConsignee_6.Text = "Phone"
        Me._lblConsignee_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtCnsgnInfo_5
        '
        Me._txtCnsgnInfo_5.AcceptsReturn = True
        Me._txtCnsgnInfo_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtCnsgnInfo_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCnsgnInfo_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_5.Location = New System.Drawing.Point(272, 92)
        Me._txtCnsgnInfo_5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtCnsgnInfo_5.MaxLength = 10
        Me._txtCnsgnInfo_5.Name = "_txtCnsgnInfo_5"
        Me._txtCnsgnInfo_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCnsgnInfo_5.Size = New System.Drawing.Size(94, 20)
        Me._txtCnsgnInfo_5.TabIndex = 20
        Me._txtCnsgnInfo_5.Tag = "Waybill"
        '
        '_lblConsignee_4
        '
        Me._lblConsignee_4.AutoSize = True
        Me._lblConsignee_4.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_4.Location = New System.Drawing.Point(195, 90)
        Me._lblConsignee_4.Name = "_lblConsignee_4"
        Me._lblConsignee_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_4.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_4.TabIndex = 19
        Me._lblConsignee_4.Text = "Post Code"
        Me._lblConsignee_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtCnsgnInfo_6
        '
        Me._txtCnsgnInfo_6.AcceptsReturn = True
        Me._txtCnsgnInfo_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtCnsgnInfo_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCnsgnInfo_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_6.Location = New System.Drawing.Point(80, 92)
        Me._txtCnsgnInfo_6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtCnsgnInfo_6.MaxLength = 25
        Me._txtCnsgnInfo_6.Name = "_txtCnsgnInfo_6"
        Me._txtCnsgnInfo_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCnsgnInfo_6.Size = New System.Drawing.Size(94, 20)
        Me._txtCnsgnInfo_6.TabIndex = 18
        Me._txtCnsgnInfo_6.Tag = "Waybill"
        '
        '_lblConsignee_10
        '
        Me._lblConsignee_10.AutoSize = True
        Me._lblConsignee_10.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_10.Location = New System.Drawing.Point(3, 90)
        Me._lblConsignee_10.Name = "_lblConsignee_10"
        Me._lblConsignee_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_10.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_10.TabIndex = 17
        Me._lblConsignee_10.Text = "State"
        Me._lblConsignee_10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtCnsgnInfo_4
        '
        Me._txtCnsgnInfo_4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me._txtCnsgnInfo_4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtCnsgnInfo_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtCnsgnInfo_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCnsgnInfo_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_4.Location = New System.Drawing.Point(272, 74)
        Me._txtCnsgnInfo_4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtCnsgnInfo_4.MaxLength = 100
        Me._txtCnsgnInfo_4.Name = "_txtCnsgnInfo_4"
        Me._txtCnsgnInfo_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCnsgnInfo_4.Size = New System.Drawing.Size(94, 20)
        Me._txtCnsgnInfo_4.TabIndex = 16
        Me._txtCnsgnInfo_4.Tag = "1"
        '
        'lblAddressLookup
        '
        Me.lblAddressLookup.AutoSize = True
        Me.lblAddressLookup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAddressLookup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddressLookup.Location = New System.Drawing.Point(195, 72)
        Me.lblAddressLookup.Name = "lblAddressLookup"
        Me.lblAddressLookup.Size = New System.Drawing.Size(71, 18)
        Me.lblAddressLookup.TabIndex = 15
        Me.lblAddressLookup.TabStop = True
        Me.lblAddressLookup.Text = "City"
        Me.lblAddressLookup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCnsgnCountry
        '
        Me.cmbCnsgnCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbCnsgnCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCnsgnCountry.DisplayMember = "Country_Name"
        Me.cmbCnsgnCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCnsgnCountry.DropDownWidth = 250
        Me.cmbCnsgnCountry.FormattingEnabled = True
        Me.cmbCnsgnCountry.Location = New System.Drawing.Point(80, 74)
        Me.cmbCnsgnCountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbCnsgnCountry.Name = "cmbCnsgnCountry"
        Me.cmbCnsgnCountry.Size = New System.Drawing.Size(94, 21)
        Me.cmbCnsgnCountry.TabIndex = 14
        Me.cmbCnsgnCountry.Tag = "1"
        Me.cmbCnsgnCountry.ValueMember = "Id"
        '
        '_lblConsignee_5
        '
        Me._lblConsignee_5.AutoSize = True
        Me._lblConsignee_5.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_5.Location = New System.Drawing.Point(3, 72)
        Me._lblConsignee_5.Name = "_lblConsignee_5"
        Me._lblConsignee_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_5.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_5.TabIndex = 13
        Me._lblConsignee_5.Text = "Country"
        Me._lblConsignee_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblConsignee_2
        '
        Me._lblConsignee_2.AutoSize = True
        Me._lblConsignee_2.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_2.Location = New System.Drawing.Point(3, 36)
        Me._lblConsignee_2.Name = "_lblConsignee_2"
        Me._lblConsignee_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_2.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_2.TabIndex = 9
        Me._lblConsignee_2.Text = "Address"
        Me._lblConsignee_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUniCnsgnDeptComp
        '
        Me.txtUniCnsgnDeptComp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniCnsgnDeptComp.Location = New System.Drawing.Point(272, 20)
        Me.txtUniCnsgnDeptComp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniCnsgnDeptComp.MaxLength = 255
        Me.txtUniCnsgnDeptComp.Name = "txtUniCnsgnDeptComp"
        Me.txtUniCnsgnDeptComp.Size = New System.Drawing.Size(94, 21)
        Me.txtUniCnsgnDeptComp.TabIndex = 8
        Me.txtUniCnsgnDeptComp.Tag = "1"
        '
        '_lblConsignee_1
        '
        Me._lblConsignee_1.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_1.Location = New System.Drawing.Point(195, 18)
        Me._lblConsignee_1.Name = "_lblConsignee_1"
        Me._lblConsignee_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_1.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_1.TabIndex = 7
        Me._lblConsignee_1.Text = "Contact"
        Me._lblConsignee_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUniCnsgnName
        '
        Me.txtUniCnsgnName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniCnsgnName.Location = New System.Drawing.Point(80, 20)
        Me.txtUniCnsgnName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniCnsgnName.MaxLength = 255
        Me.txtUniCnsgnName.Name = "txtUniCnsgnName"
        Me.txtUniCnsgnName.Size = New System.Drawing.Size(94, 21)
        Me.txtUniCnsgnName.TabIndex = 6
        Me.txtUniCnsgnName.Tag = "1"
        '
        'lblConsName
        '
        Me.lblConsName.AutoSize = True
        Me.lblConsName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblConsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsName.Location = New System.Drawing.Point(3, 18)
        Me.lblConsName.Name = "lblConsName"
        Me.lblConsName.Size = New System.Drawing.Size(71, 18)
        Me.lblConsName.TabIndex = 5
        Me.lblConsName.TabStop = True
        Me.lblConsName.Text = "Name"
        Me.lblConsName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCnsgnRef
        '
        Me.txtCnsgnRef.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCnsgnRef.Location = New System.Drawing.Point(272, 2)
        Me.txtCnsgnRef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCnsgnRef.MaxLength = 50
        Me.txtCnsgnRef.Name = "txtCnsgnRef"
        Me.txtCnsgnRef.Size = New System.Drawing.Size(94, 21)
        Me.txtCnsgnRef.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(195, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 18)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Reference"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtCnsgnInfo_12
        '
        Me._txtCnsgnInfo_12.AcceptsReturn = True
        Me._txtCnsgnInfo_12.BackColor = System.Drawing.SystemColors.Window
        Me._txtCnsgnInfo_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCnsgnInfo_12.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtCnsgnInfo_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCnsgnInfo_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCnsgnInfo_12.Location = New System.Drawing.Point(80, 2)
        Me._txtCnsgnInfo_12.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtCnsgnInfo_12.MaxLength = 15
        Me._txtCnsgnInfo_12.Name = "_txtCnsgnInfo_12"
        Me._txtCnsgnInfo_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCnsgnInfo_12.Size = New System.Drawing.Size(94, 20)
        Me._txtCnsgnInfo_12.TabIndex = 2
        Me._txtCnsgnInfo_12.Tag = "Waybill"
        '
        '_lblConsignee_0
        '
        Me._lblConsignee_0.AutoSize = True
        Me._lblConsignee_0.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblConsignee_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblConsignee_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_0.Location = New System.Drawing.Point(3, 0)
        Me._lblConsignee_0.Name = "_lblConsignee_0"
        Me._lblConsignee_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblConsignee_0.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_0.TabIndex = 1
        Me._lblConsignee_0.Text = "Lookup ID"
        Me._lblConsignee_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblConsignee_2_2
        '
        Me._lblConsignee_2_2.AutoSize = True
        Me._lblConsignee_2_2.BackColor = System.Drawing.Color.Transparent
        Me._lblConsignee_2_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblConsignee_2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lblConsignee_2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblConsignee_2_2.Location = New System.Drawing.Point(3, 54)
        Me._lblConsignee_2_2.Name = "_lblConsignee_2_2"
        Me._lblConsignee_2_2.Size = New System.Drawing.Size(71, 18)
        Me._lblConsignee_2_2.TabIndex = 11
        Me._lblConsignee_2_2.Text = "Address2"
        Me._lblConsignee_2_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gcShipperDetails
        '
        Me.gcShipperDetails.AppearanceCaption.Options.UseTextOptions = True
        Me.gcShipperDetails.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcShipperDetails.Controls.Add(Me.tlpShipperDetails)
        Me.gcShipperDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcShipperDetails.Location = New System.Drawing.Point(3, 2)
        Me.gcShipperDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcShipperDetails.Name = "gcShipperDetails"
        Me.gcShipperDetails.Size = New System.Drawing.Size(392, 202)
        Me.gcShipperDetails.TabIndex = 0
        Me.gcShipperDetails.Text = "Shipper Details"
        '
        'tlpShipperDetails
        '
        Me.tlpShipperDetails.ColumnCount = 6
        Me.tlpShipperDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpShipperDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.0!))
        Me.tlpShipperDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.tlpShipperDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpShipperDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.0!))
        Me.tlpShipperDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperReference2, 1, 2)
        Me.tlpShipperDetails.Controls.Add(Me.llReference2, 0, 2)
        Me.tlpShipperDetails.Controls.Add(Me.txtUniShprAddr2, 1, 5)
        Me.tlpShipperDetails.Controls.Add(Me.txtUniShprAddr, 1, 4)
        Me.tlpShipperDetails.Controls.Add(Me.chk_NotifyShprDelivery, 3, 10)
        Me.tlpShipperDetails.Controls.Add(Me.chk_NotifyShprShipping, 0, 10)
        Me.tlpShipperDetails.Controls.Add(Me.chk_SaveShipper, 0, 9)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_13, 1, 8)
        Me.tlpShipperDetails.Controls.Add(Me.Label62, 0, 8)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_8, 4, 7)
        Me.tlpShipperDetails.Controls.Add(Me._Label1_5, 3, 7)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_9, 1, 7)
        Me.tlpShipperDetails.Controls.Add(Me._Label1_12, 0, 7)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_7, 4, 6)
        Me.tlpShipperDetails.Controls.Add(Me.llShipperCity, 3, 6)
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperCountry, 1, 6)
        Me.tlpShipperDetails.Controls.Add(Me.lblShipperCountry, 0, 6)
        Me.tlpShipperDetails.Controls.Add(Me._Label1_3, 0, 4)
        Me.tlpShipperDetails.Controls.Add(Me._txtShprInfo_11, 4, 3)
        Me.tlpShipperDetails.Controls.Add(Me._Label1_7, 3, 3)
        Me.tlpShipperDetails.Controls.Add(Me.txtUniShprContName, 1, 3)
        Me.tlpShipperDetails.Controls.Add(Me._Label1_2, 0, 3)
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperDepartments, 4, 1)
        Me.tlpShipperDetails.Controls.Add(Me.Label4, 3, 1)
        Me.tlpShipperDetails.Controls.Add(Me.cmbShipperReferences, 1, 1)
        Me.tlpShipperDetails.Controls.Add(Me.llReference, 0, 1)
        Me.tlpShipperDetails.Controls.Add(Me.txtUniShprName, 4, 0)
        Me.tlpShipperDetails.Controls.Add(Me.lblShprName, 3, 0)
        Me.tlpShipperDetails.Controls.Add(Me.txtShprAcct, 1, 0)
        Me.tlpShipperDetails.Controls.Add(Me._Label1_0, 0, 0)
        Me.tlpShipperDetails.Controls.Add(Me.lblShprAddr2, 0, 5)
        Me.tlpShipperDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpShipperDetails.Location = New System.Drawing.Point(2, 20)
        Me.tlpShipperDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpShipperDetails.Name = "tlpShipperDetails"
        Me.tlpShipperDetails.RowCount = 11
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.090093!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.091001!))
        Me.tlpShipperDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpShipperDetails.Size = New System.Drawing.Size(388, 180)
        Me.tlpShipperDetails.TabIndex = 2
        '
        'txtUniShprAddr2
        '
        Me.tlpShipperDetails.SetColumnSpan(Me.txtUniShprAddr2, 4)
        Me.txtUniShprAddr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniShprAddr2.Location = New System.Drawing.Point(80, 82)
        Me.txtUniShprAddr2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniShprAddr2.MaxLength = 255
        Me.txtUniShprAddr2.Name = "txtUniShprAddr2"
        Me.txtUniShprAddr2.Size = New System.Drawing.Size(286, 21)
        Me.txtUniShprAddr2.TabIndex = 24
        Me.txtUniShprAddr2.Tag = "1"
        '
        'txtUniShprAddr
        '
        Me.tlpShipperDetails.SetColumnSpan(Me.txtUniShprAddr, 4)
        Me.txtUniShprAddr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniShprAddr.Location = New System.Drawing.Point(80, 66)
        Me.txtUniShprAddr.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniShprAddr.MaxLength = 255
        Me.txtUniShprAddr.Name = "txtUniShprAddr"
        Me.txtUniShprAddr.Size = New System.Drawing.Size(286, 21)
        Me.txtUniShprAddr.TabIndex = 22
        Me.txtUniShprAddr.Tag = "1"
        '
        'chk_NotifyShprDelivery
        '
        Me.chk_NotifyShprDelivery.AutoSize = True
        Me.tlpShipperDetails.SetColumnSpan(Me.chk_NotifyShprDelivery, 3)
        Me.chk_NotifyShprDelivery.Location = New System.Drawing.Point(195, 162)
        Me.chk_NotifyShprDelivery.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_NotifyShprDelivery.Name = "chk_NotifyShprDelivery"
        Me.chk_NotifyShprDelivery.Size = New System.Drawing.Size(164, 16)
        Me.chk_NotifyShprDelivery.TabIndex = 37
        Me.chk_NotifyShprDelivery.Text = "Notify Shipper Upon Delivery"
        Me.chk_NotifyShprDelivery.UseVisualStyleBackColor = True
        '
        'chk_NotifyShprShipping
        '
        Me.chk_NotifyShprShipping.AutoSize = True
        Me.tlpShipperDetails.SetColumnSpan(Me.chk_NotifyShprShipping, 3)
        Me.chk_NotifyShprShipping.Location = New System.Drawing.Point(3, 162)
        Me.chk_NotifyShprShipping.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_NotifyShprShipping.Name = "chk_NotifyShprShipping"
        Me.chk_NotifyShprShipping.Size = New System.Drawing.Size(165, 16)
        Me.chk_NotifyShprShipping.TabIndex = 36
        Me.chk_NotifyShprShipping.Text = "Notify Shipper Upon Shipping"
        Me.chk_NotifyShprShipping.UseVisualStyleBackColor = True
        '
        'chk_SaveShipper
        '
        Me.chk_SaveShipper.AutoSize = True
        Me.tlpShipperDetails.SetColumnSpan(Me.chk_SaveShipper, 2)
        Me.chk_SaveShipper.Location = New System.Drawing.Point(3, 146)
        Me.chk_SaveShipper.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_SaveShipper.Name = "chk_SaveShipper"
        Me.chk_SaveShipper.Size = New System.Drawing.Size(133, 12)
        Me.chk_SaveShipper.TabIndex = 35
        Me.chk_SaveShipper.Text = "Save To Address book"
        Me.chk_SaveShipper.UseVisualStyleBackColor = True
        '
        '_txtShprInfo_13
        '
        Me._txtShprInfo_13.AcceptsReturn = True
        Me._txtShprInfo_13.BackColor = System.Drawing.SystemColors.Window
        Me.tlpShipperDetails.SetColumnSpan(Me._txtShprInfo_13, 4)
        Me._txtShprInfo_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_13.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtShprInfo_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShprInfo_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_13.Location = New System.Drawing.Point(80, 130)
        Me._txtShprInfo_13.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtShprInfo_13.MaxLength = 100
        Me._txtShprInfo_13.Name = "_txtShprInfo_13"
        Me._txtShprInfo_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtShprInfo_13.Size = New System.Drawing.Size(286, 20)
        Me._txtShprInfo_13.TabIndex = 34
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(3, 128)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(71, 16)
        Me.Label62.TabIndex = 33
        Me.Label62.Text = "Email"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtShprInfo_8
        '
        Me._txtShprInfo_8.AcceptsReturn = True
        Me._txtShprInfo_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtShprInfo_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShprInfo_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_8.Location = New System.Drawing.Point(272, 114)
        Me._txtShprInfo_8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtShprInfo_8.MaxLength = 10
        Me._txtShprInfo_8.Name = "_txtShprInfo_8"
        Me._txtShprInfo_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtShprInfo_8.Size = New System.Drawing.Size(94, 20)
        Me._txtShprInfo_8.TabIndex = 32
        Me._txtShprInfo_8.Tag = "Waybill"
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(195, 112)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(71, 16)
        Me._Label1_5.TabIndex = 31
        Me._Label1_5.Text = "Post Code"
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtShprInfo_9
        '
        Me._txtShprInfo_9.AcceptsReturn = True
        Me._txtShprInfo_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtShprInfo_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShprInfo_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_9.Location = New System.Drawing.Point(80, 114)
        Me._txtShprInfo_9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtShprInfo_9.MaxLength = 25
        Me._txtShprInfo_9.Name = "_txtShprInfo_9"
        Me._txtShprInfo_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtShprInfo_9.Size = New System.Drawing.Size(94, 20)
        Me._txtShprInfo_9.TabIndex = 30
        Me._txtShprInfo_9.Tag = "Waybill"
        '
        '_Label1_12
        '
        Me._Label1_12.AutoSize = True
        Me._Label1_12.BackColor = System.Drawing.Color.Transparent
        Me._Label1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_12.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_12.Location = New System.Drawing.Point(3, 112)
        Me._Label1_12.Name = "_Label1_12"
        Me._Label1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_12.Size = New System.Drawing.Size(71, 16)
        Me._Label1_12.TabIndex = 29
        Me._Label1_12.Text = "State"
        Me._Label1_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtShprInfo_7
        '
        Me._txtShprInfo_7.AcceptsReturn = True
        Me._txtShprInfo_7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me._txtShprInfo_7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtShprInfo_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtShprInfo_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShprInfo_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_7.Location = New System.Drawing.Point(272, 98)
        Me._txtShprInfo_7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtShprInfo_7.MaxLength = 100
        Me._txtShprInfo_7.Name = "_txtShprInfo_7"
        Me._txtShprInfo_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtShprInfo_7.Size = New System.Drawing.Size(94, 20)
        Me._txtShprInfo_7.TabIndex = 28
        Me._txtShprInfo_7.Tag = ""
        '
        'llShipperCity
        '
        Me.llShipperCity.AutoSize = True
        Me.llShipperCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llShipperCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llShipperCity.Location = New System.Drawing.Point(195, 96)
        Me.llShipperCity.Name = "llShipperCity"
        Me.llShipperCity.Size = New System.Drawing.Size(71, 16)
        Me.llShipperCity.TabIndex = 27
        Me.llShipperCity.TabStop = True
        Me.llShipperCity.Text = "City"
        Me.llShipperCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbShipperCountry
        '
        Me.cmbShipperCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbShipperCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbShipperCountry.DisplayMember = "Country_Name"
        Me.cmbShipperCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbShipperCountry.DropDownWidth = 250
        Me.cmbShipperCountry.FormattingEnabled = True
        Me.cmbShipperCountry.Location = New System.Drawing.Point(80, 98)
        Me.cmbShipperCountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbShipperCountry.Name = "cmbShipperCountry"
        Me.cmbShipperCountry.Size = New System.Drawing.Size(94, 21)
        Me.cmbShipperCountry.TabIndex = 26
        Me.cmbShipperCountry.Tag = "1"
        Me.cmbShipperCountry.ValueMember = "Id"
        '
        'lblShipperCountry
        '
        Me.lblShipperCountry.AutoSize = True
        Me.lblShipperCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblShipperCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShipperCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShipperCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShipperCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShipperCountry.Location = New System.Drawing.Point(3, 96)
        Me.lblShipperCountry.Name = "lblShipperCountry"
        Me.lblShipperCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShipperCountry.Size = New System.Drawing.Size(71, 16)
        Me.lblShipperCountry.TabIndex = 25
        Me.lblShipperCountry.Text = "Country"
        Me.lblShipperCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(3, 64)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(71, 16)
        Me._Label1_3.TabIndex = 21
        Me._Label1_3.Text = "Address"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_txtShprInfo_11
        '
        Me._txtShprInfo_11.AcceptsReturn = True
        Me._txtShprInfo_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtShprInfo_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtShprInfo_11.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtShprInfo_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtShprInfo_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtShprInfo_11.Location = New System.Drawing.Point(272, 50)
        Me._txtShprInfo_11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me._txtShprInfo_11.MaxLength = 25
        Me._txtShprInfo_11.Name = "_txtShprInfo_11"
        Me._txtShprInfo_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtShprInfo_11.Size = New System.Drawing.Size(94, 20)
        Me._txtShprInfo_11.TabIndex = 20
        Me._txtShprInfo_11.Tag = "1"
        '
        '_Label1_7
        '
        Me._Label1_7.AutoSize = True
        Me._Label1_7.BackColor = System.Drawing.Color.Transparent
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_7.Location = New System.Drawing.Point(195, 48)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(71, 16)
        Me._Label1_7.TabIndex = 19
        Me._Label1_7.Text = "Phone"
        Me._Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUniShprContName
        '
        Me.txtUniShprContName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniShprContName.Location = New System.Drawing.Point(80, 50)
        Me.txtUniShprContName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniShprContName.MaxLength = 255
        Me.txtUniShprContName.Name = "txtUniShprContName"
        Me.txtUniShprContName.Size = New System.Drawing.Size(94, 21)
        Me.txtUniShprContName.TabIndex = 11
        Me.txtUniShprContName.Tag = "1"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(3, 48)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(71, 16)
        Me._Label1_2.TabIndex = 10
        Me._Label1_2.Text = "Contact"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbShipperDepartments
        '
        Me.cmbShipperDepartments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbShipperDepartments.FormattingEnabled = True
        Me.cmbShipperDepartments.Location = New System.Drawing.Point(272, 18)
        Me.cmbShipperDepartments.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbShipperDepartments.Name = "cmbShipperDepartments"
        Me.cmbShipperDepartments.Size = New System.Drawing.Size(94, 21)
        Me.cmbShipperDepartments.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(195, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Dept."
        '
        'cmbShipperReferences
        '
        Me.cmbShipperReferences.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbShipperReferences.DropDownWidth = 250
        Me.cmbShipperReferences.FormattingEnabled = True
        Me.cmbShipperReferences.Location = New System.Drawing.Point(80, 18)
        Me.cmbShipperReferences.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbShipperReferences.Name = "cmbShipperReferences"
        Me.cmbShipperReferences.Size = New System.Drawing.Size(94, 21)
        Me.cmbShipperReferences.TabIndex = 6
        '
        'llReference
        '
        Me.llReference.AutoSize = True
        Me.llReference.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llReference.Location = New System.Drawing.Point(3, 16)
        Me.llReference.Name = "llReference"
        Me.llReference.Size = New System.Drawing.Size(71, 16)
        Me.llReference.TabIndex = 5
        Me.llReference.TabStop = True
        Me.llReference.Text = "Reference"
        '
        'txtUniShprName
        '
        Me.txtUniShprName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUniShprName.Location = New System.Drawing.Point(272, 2)
        Me.txtUniShprName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtUniShprName.MaxLength = 255
        Me.txtUniShprName.Name = "txtUniShprName"
        Me.txtUniShprName.Size = New System.Drawing.Size(94, 21)
        Me.txtUniShprName.TabIndex = 4
        Me.txtUniShprName.Tag = "1"
        '
        'lblShprName
        '
        Me.lblShprName.AutoSize = True
        Me.lblShprName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblShprName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShprName.Location = New System.Drawing.Point(195, 0)
        Me.lblShprName.Name = "lblShprName"
        Me.lblShprName.Size = New System.Drawing.Size(71, 16)
        Me.lblShprName.TabIndex = 3
        Me.lblShprName.TabStop = True
        Me.lblShprName.Text = "Name"
        Me.lblShprName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShprAcct
        '
        Me.txtShprAcct.Enabled = False
        Me.txtShprAcct.Location = New System.Drawing.Point(80, 2)
        Me.txtShprAcct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtShprAcct.Name = "txtShprAcct"
        Me.txtShprAcct.Size = New System.Drawing.Size(94, 21)
        Me.txtShprAcct.TabIndex = 2
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(3, 0)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(71, 16)
        Me._Label1_0.TabIndex = 1
        Me._Label1_0.Text = "Account"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblShprAddr2
        '
        Me.lblShprAddr2.AutoSize = True
        Me.lblShprAddr2.BackColor = System.Drawing.Color.Transparent
        Me.lblShprAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblShprAddr2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShprAddr2.Location = New System.Drawing.Point(3, 80)
        Me.lblShprAddr2.Name = "lblShprAddr2"
        Me.lblShprAddr2.Size = New System.Drawing.Size(51, 13)
        Me.lblShprAddr2.TabIndex = 23
        Me.lblShprAddr2.Text = "Address2"
        Me.lblShprAddr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'llReference2
        '
        Me.llReference2.AutoSize = True
        Me.llReference2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.llReference2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llReference2.Location = New System.Drawing.Point(3, 32)
        Me.llReference2.Name = "llReference2"
        Me.llReference2.Size = New System.Drawing.Size(71, 16)
        Me.llReference2.TabIndex = 38
        Me.llReference2.TabStop = True
        Me.llReference2.Text = "Reference2"
        '
        'cmbShipperReference2
        '
        Me.cmbShipperReference2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbShipperReference2.DropDownWidth = 250
        Me.cmbShipperReference2.FormattingEnabled = True
        Me.cmbShipperReference2.Location = New System.Drawing.Point(80, 34)
        Me.cmbShipperReference2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbShipperReference2.Name = "cmbShipperReference2"
        Me.cmbShipperReference2.Size = New System.Drawing.Size(94, 21)
        Me.cmbShipperReference2.TabIndex = 39
        '
        'frmShipmentEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 609)
        Me.Controls.Add(Me.tlpShipmentEntry)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShipmentEntry"
        Me.Ribbon = Me.RibbonControl
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "frmShipmentEntry"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpShipmentEntry.ResumeLayout(False)
        Me.tlpRightside.ResumeLayout(False)
        CType(Me.gcBillingAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBillingAccount.ResumeLayout(False)
        Me.tlpBillAccount.ResumeLayout(False)
        Me.tlpBillAccount.PerformLayout()
        CType(Me.gcShipmentInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcShipmentInformation.ResumeLayout(False)
        Me.tlpShipmentInformation.ResumeLayout(False)
        Me.tlpShipmentInformation.PerformLayout()
        Me.tlpLeftSide.ResumeLayout(False)
        CType(Me.gcReceiverDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcReceiverDetails.ResumeLayout(False)
        Me.tlpReceiverDetails.ResumeLayout(False)
        Me.tlpReceiverDetails.PerformLayout()
        CType(Me.gcShipperDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcShipperDetails.ResumeLayout(False)
        Me.tlpShipperDetails.ResumeLayout(False)
        Me.tlpShipperDetails.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents tlpShipmentEntry As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpLeftSide As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpRightside As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gcShipperDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpShipperDetails As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chk_NotifyShprDelivery As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NotifyShprShipping As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SaveShipper As System.Windows.Forms.CheckBox
    Private WithEvents _txtShprInfo_13 As System.Windows.Forms.TextBox
    Public WithEvents Label62 As System.Windows.Forms.Label
    Private WithEvents _txtShprInfo_8 As System.Windows.Forms.TextBox
    Private WithEvents _Label1_5 As System.Windows.Forms.Label
    Private WithEvents _txtShprInfo_9 As System.Windows.Forms.TextBox
    Private WithEvents _Label1_12 As System.Windows.Forms.Label
    Private WithEvents _txtShprInfo_7 As System.Windows.Forms.TextBox
    Friend WithEvents llShipperCity As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbShipperCountry As System.Windows.Forms.ComboBox
    Private WithEvents lblShipperCountry As System.Windows.Forms.Label
    Friend WithEvents txtUniShprAddr As System.Windows.Forms.TextBox
    Private WithEvents _Label1_3 As System.Windows.Forms.Label
    Private WithEvents _txtShprInfo_11 As System.Windows.Forms.TextBox
    Private WithEvents _Label1_7 As System.Windows.Forms.Label
    Friend WithEvents txtUniShprContName As System.Windows.Forms.TextBox
    Private WithEvents _Label1_2 As System.Windows.Forms.Label
    Friend WithEvents cmbShipperDepartments As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbShipperReferences As System.Windows.Forms.ComboBox
    Friend WithEvents llReference As System.Windows.Forms.LinkLabel
    Friend WithEvents txtUniShprName As System.Windows.Forms.TextBox
    Friend WithEvents lblShprName As System.Windows.Forms.LinkLabel
    Friend WithEvents txtShprAcct As System.Windows.Forms.TextBox
    Private WithEvents _Label1_0 As System.Windows.Forms.Label
    Friend WithEvents gcReceiverDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpReceiverDetails As System.Windows.Forms.TableLayoutPanel
    Private WithEvents _lblConsignee_0 As System.Windows.Forms.Label
    Private WithEvents _txtCnsgnInfo_12 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCnsgnRef As System.Windows.Forms.TextBox
    Friend WithEvents lblConsName As System.Windows.Forms.LinkLabel
    Friend WithEvents txtUniCnsgnName As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_1 As System.Windows.Forms.Label
    Friend WithEvents txtUniCnsgnDeptComp As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_2 As System.Windows.Forms.Label
    Friend WithEvents txtUniCnsgnAddress As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_5 As System.Windows.Forms.Label
    Friend WithEvents cmbCnsgnCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblAddressLookup As System.Windows.Forms.LinkLabel
    Private WithEvents _txtCnsgnInfo_4 As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_10 As System.Windows.Forms.Label
    Private WithEvents _txtCnsgnInfo_6 As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_4 As System.Windows.Forms.Label
    Private WithEvents _txtCnsgnInfo_5 As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_6 As System.Windows.Forms.Label
    Friend WithEvents txtRcptPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_8 As System.Windows.Forms.Label
    Private WithEvents _txtCnsgnInfo_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCnsgnAccount As System.Windows.Forms.TextBox
    Private WithEvents _lblConsignee_9 As System.Windows.Forms.Label
    Private WithEvents _txtCnsgnInfo_11 As System.Windows.Forms.TextBox
    Friend WithEvents chk_SaveConsignee As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NotifyReceiverShipping As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NotifyReceiverReceiving As System.Windows.Forms.CheckBox
    Friend WithEvents gcBillingAccount As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpBillAccount As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbPaymentMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lstAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents gcShipmentInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpShipmentInformation As System.Windows.Forms.TableLayoutPanel
    Private WithEvents lblShipmentNumber As System.Windows.Forms.Label
    Friend WithEvents txtShipmentNumber As System.Windows.Forms.TextBox
    Private WithEvents lblShipmentReference As System.Windows.Forms.Label
    Public WithEvents txtShipmentReference As System.Windows.Forms.TextBox
    Public WithEvents lblServices As System.Windows.Forms.Label
    Friend WithEvents lstServices As System.Windows.Forms.CheckedListBox
    Private WithEvents _lblshpt_10 As System.Windows.Forms.Label
    Public WithEvents txtCODVlu As System.Windows.Forms.TextBox
    Friend WithEvents cmbCODCurrency As System.Windows.Forms.ComboBox
    Public WithEvents lblshptVlu As System.Windows.Forms.Label
    Public WithEvents txtCustomsVlu As System.Windows.Forms.TextBox
    Friend WithEvents cmbCustomsCurrency As System.Windows.Forms.ComboBox
    Private WithEvents _lblshpt_7 As System.Windows.Forms.Label
    Public WithEvents txtShptDescription As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtPieces As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTotalVolume As System.Windows.Forms.LinkLabel
    Public WithEvents txtVolume As System.Windows.Forms.TextBox
    Friend WithEvents lblChgblWgt As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Private WithEvents _lblshpt_8 As System.Windows.Forms.Label
    Public WithEvents txtShptComment As System.Windows.Forms.TextBox
    Friend WithEvents _lblConsignee_2_2 As System.Windows.Forms.Label
    Friend WithEvents txtUniCnsgnAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtUniShprAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents lblShprAddr2 As System.Windows.Forms.Label
    Friend WithEvents cmbShipperReference2 As System.Windows.Forms.ComboBox
    Friend WithEvents llReference2 As System.Windows.Forms.LinkLabel
End Class
