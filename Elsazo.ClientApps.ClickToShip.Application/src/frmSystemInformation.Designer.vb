<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSystemInformation
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystemInformation))
        Me.rcSystemInformation = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.rpSave = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSystemInformation = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPrimaryAccountNumber = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.txtRegistrationCountry = New System.Windows.Forms.TextBox()
        Me.txtOfficeCode = New System.Windows.Forms.TextBox()
        Me.txtRegistrationDate = New System.Windows.Forms.TextBox()
        Me.txtRegistrationID = New System.Windows.Forms.TextBox()
        Me.txtDatabaseServer = New System.Windows.Forms.TextBox()
        Me.txtDatabaseName = New System.Windows.Forms.TextBox()
        Me.txtSerialbuildNumber = New System.Windows.Forms.TextBox()
        Me.txtDatabaseVersion = New System.Windows.Forms.TextBox()
        Me.txtSystemPath = New System.Windows.Forms.TextBox()
        Me.lblSystemPath = New System.Windows.Forms.Label()
        Me.lblRegistrationCountry = New System.Windows.Forms.Label()
        Me.lblDatabaseVersion = New System.Windows.Forms.Label()
        Me.lblOfficeCode = New System.Windows.Forms.Label()
        Me.lblSerialBuildNumber = New System.Windows.Forms.Label()
        Me.lblRegistrationDate = New System.Windows.Forms.Label()
        Me.lblRegistrationID = New System.Windows.Forms.Label()
        Me.lblDatabaseServer = New System.Windows.Forms.Label()
        Me.lblDatabaseName = New System.Windows.Forms.Label()
        CType(Me.rcSystemInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.tlpFields.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcSystemInformation
        '
        resources.ApplyResources(Me.rcSystemInformation, "rcSystemInformation")
        Me.rcSystemInformation.ApplicationIcon = My.Resources.Resources.show_system_ino_32
        Me.rcSystemInformation.ExpandCollapseItem.Id = 0
        Me.rcSystemInformation.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcSystemInformation.ExpandCollapseItem, Me.bbiCancel})
        Me.rcSystemInformation.MaxItemId = 1
        Me.rcSystemInformation.Name = "rcSystemInformation"
        Me.rcSystemInformation.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSave})
        Me.rcSystemInformation.ShowToolbarCustomizeItem = False
        Me.rcSystemInformation.StatusBar = Me.RibbonStatusBar
        Me.rcSystemInformation.Toolbar.ShowCustomizeItem = False
        '
        'bbiCancel
        '
        resources.ApplyResources(Me.bbiCancel, "bbiCancel")
        Me.bbiCancel.Id = 0
        Me.bbiCancel.LargeGlyph = My.Resources.Resources.Cancel
        Me.bbiCancel.Name = "bbiCancel"
        '
        'rpSave
        '
        Me.rpSave.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSystemInformation})
        Me.rpSave.Name = "rpSave"
        resources.ApplyResources(Me.rpSave, "rpSave")
        '
        'rpgSystemInformation
        '
        Me.rpgSystemInformation.AllowMinimize = False
        Me.rpgSystemInformation.AllowTextClipping = False
        Me.rpgSystemInformation.ItemLinks.Add(Me.bbiCancel)
        Me.rpgSystemInformation.Name = "rpgSystemInformation"
        Me.rpgSystemInformation.ShowCaptionButton = False
        resources.ApplyResources(Me.rpgSystemInformation, "rpgSystemInformation")
        '
        'RibbonStatusBar
        '
        resources.ApplyResources(Me.RibbonStatusBar, "RibbonStatusBar")
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcSystemInformation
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
        Me.tlpFields.Controls.Add(Me.lblPrimaryAccountNumber, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtAccountNumber, 1, 0)
        Me.tlpFields.Controls.Add(Me.txtRegistrationCountry, 1, 1)
        Me.tlpFields.Controls.Add(Me.txtOfficeCode, 1, 2)
        Me.tlpFields.Controls.Add(Me.txtRegistrationDate, 1, 3)
        Me.tlpFields.Controls.Add(Me.txtRegistrationID, 1, 4)
        Me.tlpFields.Controls.Add(Me.txtDatabaseServer, 1, 5)
        Me.tlpFields.Controls.Add(Me.txtDatabaseName, 1, 6)
        Me.tlpFields.Controls.Add(Me.txtSerialbuildNumber, 1, 7)
        Me.tlpFields.Controls.Add(Me.txtDatabaseVersion, 1, 8)
        Me.tlpFields.Controls.Add(Me.txtSystemPath, 1, 9)
        Me.tlpFields.Controls.Add(Me.lblSystemPath, 0, 9)
        Me.tlpFields.Controls.Add(Me.lblRegistrationCountry, 0, 1)
        Me.tlpFields.Controls.Add(Me.lblDatabaseVersion, 0, 8)
        Me.tlpFields.Controls.Add(Me.lblOfficeCode, 0, 2)
        Me.tlpFields.Controls.Add(Me.lblSerialBuildNumber, 0, 7)
        Me.tlpFields.Controls.Add(Me.lblRegistrationDate, 0, 3)
        Me.tlpFields.Controls.Add(Me.lblRegistrationID, 0, 4)
        Me.tlpFields.Controls.Add(Me.lblDatabaseServer, 0, 5)
        Me.tlpFields.Controls.Add(Me.lblDatabaseName, 0, 6)
        Me.tlpFields.Name = "tlpFields"
        '
        'lblPrimaryAccountNumber
        '
        resources.ApplyResources(Me.lblPrimaryAccountNumber, "lblPrimaryAccountNumber")
        Me.lblPrimaryAccountNumber.Name = "lblPrimaryAccountNumber"
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAccountNumber, "txtAccountNumber")
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.ReadOnly = True
        '
        'txtRegistrationCountry
        '
        Me.txtRegistrationCountry.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRegistrationCountry, "txtRegistrationCountry")
        Me.txtRegistrationCountry.Name = "txtRegistrationCountry"
        Me.txtRegistrationCountry.ReadOnly = True
        '
        'txtOfficeCode
        '
        Me.txtOfficeCode.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtOfficeCode, "txtOfficeCode")
        Me.txtOfficeCode.Name = "txtOfficeCode"
        Me.txtOfficeCode.ReadOnly = True
        '
        'txtRegistrationDate
        '
        Me.txtRegistrationDate.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRegistrationDate, "txtRegistrationDate")
        Me.txtRegistrationDate.Name = "txtRegistrationDate"
        Me.txtRegistrationDate.ReadOnly = True
        '
        'txtRegistrationID
        '
        Me.txtRegistrationID.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRegistrationID, "txtRegistrationID")
        Me.txtRegistrationID.Name = "txtRegistrationID"
        Me.txtRegistrationID.ReadOnly = True
        '
        'txtDatabaseServer
        '
        Me.txtDatabaseServer.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDatabaseServer, "txtDatabaseServer")
        Me.txtDatabaseServer.Name = "txtDatabaseServer"
        Me.txtDatabaseServer.ReadOnly = True
        '
        'txtDatabaseName
        '
        Me.txtDatabaseName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDatabaseName, "txtDatabaseName")
        Me.txtDatabaseName.Name = "txtDatabaseName"
        Me.txtDatabaseName.ReadOnly = True
        '
        'txtSerialbuildNumber
        '
        Me.txtSerialbuildNumber.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSerialbuildNumber, "txtSerialbuildNumber")
        Me.txtSerialbuildNumber.Name = "txtSerialbuildNumber"
        Me.txtSerialbuildNumber.ReadOnly = True
        '
        'txtDatabaseVersion
        '
        Me.txtDatabaseVersion.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtDatabaseVersion, "txtDatabaseVersion")
        Me.txtDatabaseVersion.Name = "txtDatabaseVersion"
        Me.txtDatabaseVersion.ReadOnly = True
        '
        'txtSystemPath
        '
        Me.txtSystemPath.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSystemPath, "txtSystemPath")
        Me.txtSystemPath.Name = "txtSystemPath"
        Me.txtSystemPath.ReadOnly = True
        '
        'lblSystemPath
        '
        resources.ApplyResources(Me.lblSystemPath, "lblSystemPath")
        Me.lblSystemPath.Name = "lblSystemPath"
        '
        'lblRegistrationCountry
        '
        resources.ApplyResources(Me.lblRegistrationCountry, "lblRegistrationCountry")
        Me.lblRegistrationCountry.Name = "lblRegistrationCountry"
        '
        'lblDatabaseVersion
        '
        resources.ApplyResources(Me.lblDatabaseVersion, "lblDatabaseVersion")
        Me.lblDatabaseVersion.Name = "lblDatabaseVersion"
        '
        'lblOfficeCode
        '
        resources.ApplyResources(Me.lblOfficeCode, "lblOfficeCode")
        Me.lblOfficeCode.Name = "lblOfficeCode"
        '
        'lblSerialBuildNumber
        '
        resources.ApplyResources(Me.lblSerialBuildNumber, "lblSerialBuildNumber")
        Me.lblSerialBuildNumber.Name = "lblSerialBuildNumber"
        '
        'lblRegistrationDate
        '
        resources.ApplyResources(Me.lblRegistrationDate, "lblRegistrationDate")
        Me.lblRegistrationDate.Name = "lblRegistrationDate"
        '
        'lblRegistrationID
        '
        resources.ApplyResources(Me.lblRegistrationID, "lblRegistrationID")
        Me.lblRegistrationID.Name = "lblRegistrationID"
        '
        'lblDatabaseServer
        '
        resources.ApplyResources(Me.lblDatabaseServer, "lblDatabaseServer")
        Me.lblDatabaseServer.Name = "lblDatabaseServer"
        '
        'lblDatabaseName
        '
        resources.ApplyResources(Me.lblDatabaseName, "lblDatabaseName")
        Me.lblDatabaseName.Name = "lblDatabaseName"
        '
        'frmSystemInformation
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcSystemInformation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystemInformation"
        Me.Ribbon = Me.rcSystemInformation
        Me.ShowInTaskbar = False
        Me.StatusBar = Me.RibbonStatusBar
        CType(Me.rcSystemInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rcSystemInformation As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpSave As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgSystemInformation As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtSystemPath As System.Windows.Forms.TextBox
    Friend WithEvents txtDatabaseVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtSerialbuildNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents txtDatabaseServer As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistrationID As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistrationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtOfficeCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistrationCountry As System.Windows.Forms.TextBox
    Friend WithEvents lblPrimaryAccountNumber As System.Windows.Forms.Label
    Friend WithEvents lblRegistrationCountry As System.Windows.Forms.Label
    Friend WithEvents lblOfficeCode As System.Windows.Forms.Label
    Friend WithEvents lblRegistrationDate As System.Windows.Forms.Label
    Friend WithEvents lblRegistrationID As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseServer As System.Windows.Forms.Label
    Friend WithEvents lblSerialBuildNumber As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseVersion As System.Windows.Forms.Label
    Friend WithEvents lblSystemPath As System.Windows.Forms.Label
    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
End Class
