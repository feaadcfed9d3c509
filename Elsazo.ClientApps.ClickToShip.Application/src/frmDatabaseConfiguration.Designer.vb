<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseConfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabaseConfiguration))
        Me.tlpDatabaseConfiguration = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.gcDBEngine = New DevExpress.XtraEditors.GroupControl()
        Me.tlpFeilds = New System.Windows.Forms.TableLayoutPanel()
        Me.rbVistaDB = New System.Windows.Forms.RadioButton()
        Me.gcSQLServer = New DevExpress.XtraEditors.GroupControl()
        Me.tlpSqlServerConfiguration = New System.Windows.Forms.TableLayoutPanel()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.rbIntegratedSecurity = New System.Windows.Forms.RadioButton()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.rbSQLServerSecurity = New System.Windows.Forms.RadioButton()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.rbSQLServer = New System.Windows.Forms.RadioButton()
        Me.gcVistaDB = New DevExpress.XtraEditors.GroupControl()
        Me.tlpLocalDatabase = New System.Windows.Forms.TableLayoutPanel()
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.lblFolderPath = New System.Windows.Forms.Label()
        Me.txtFolderPath = New System.Windows.Forms.TextBox()
        Me.fbdDBFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.ValidationProvider1 = New Elsazo.ClientApps.Lib.Framework.Presentation.ValidationProvider()
        Me.tlpDatabaseConfiguration.SuspendLayout()
        Me.tlpButtons.SuspendLayout()
        CType(Me.gcDBEngine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDBEngine.SuspendLayout()
        Me.tlpFeilds.SuspendLayout()
        CType(Me.gcSQLServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSQLServer.SuspendLayout()
        Me.tlpSqlServerConfiguration.SuspendLayout()
        CType(Me.gcVistaDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcVistaDB.SuspendLayout()
        Me.tlpLocalDatabase.SuspendLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpDatabaseConfiguration
        '
        resources.ApplyResources(Me.tlpDatabaseConfiguration, "tlpDatabaseConfiguration")
        Me.tlpDatabaseConfiguration.Controls.Add(Me.tlpButtons, 0, 1)
        Me.tlpDatabaseConfiguration.Controls.Add(Me.gcDBEngine, 0, 0)
        Me.tlpDatabaseConfiguration.Name = "tlpDatabaseConfiguration"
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
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'gcDBEngine
        '
        Me.gcDBEngine.Controls.Add(Me.tlpFeilds)
        resources.ApplyResources(Me.gcDBEngine, "gcDBEngine")
        Me.gcDBEngine.Name = "gcDBEngine"
        '
        'tlpFeilds
        '
        resources.ApplyResources(Me.tlpFeilds, "tlpFeilds")
        Me.tlpFeilds.Controls.Add(Me.rbVistaDB, 0, 0)
        Me.tlpFeilds.Controls.Add(Me.gcSQLServer, 0, 2)
        Me.tlpFeilds.Controls.Add(Me.rbSQLServer, 1, 0)
        Me.tlpFeilds.Controls.Add(Me.gcVistaDB, 0, 1)
        Me.tlpFeilds.Name = "tlpFeilds"
        '
        'rbVistaDB
        '
        resources.ApplyResources(Me.rbVistaDB, "rbVistaDB")
        Me.rbVistaDB.Name = "rbVistaDB"
        Me.rbVistaDB.TabStop = True
        Me.rbVistaDB.UseVisualStyleBackColor = True
        '
        'gcSQLServer
        '
        Me.tlpFeilds.SetColumnSpan(Me.gcSQLServer, 2)
        Me.gcSQLServer.Controls.Add(Me.tlpSqlServerConfiguration)
        resources.ApplyResources(Me.gcSQLServer, "gcSQLServer")
        Me.gcSQLServer.Name = "gcSQLServer"
        '
        'tlpSqlServerConfiguration
        '
        resources.ApplyResources(Me.tlpSqlServerConfiguration, "tlpSqlServerConfiguration")
        Me.tlpSqlServerConfiguration.Controls.Add(Me.lblServerName, 0, 0)
        Me.tlpSqlServerConfiguration.Controls.Add(Me.txtUsername, 0, 4)
        Me.tlpSqlServerConfiguration.Controls.Add(Me.txtServerName, 0, 1)
        Me.tlpSqlServerConfiguration.Controls.Add(Me.rbIntegratedSecurity, 0, 2)
        Me.tlpSqlServerConfiguration.Controls.Add(Me.lblUserName, 0, 3)
        Me.tlpSqlServerConfiguration.Controls.Add(Me.rbSQLServerSecurity, 3, 2)
        Me.tlpSqlServerConfiguration.Controls.Add(Me.txtPassword, 3, 4)
        Me.tlpSqlServerConfiguration.Controls.Add(Me.lblPassword, 3, 3)
        Me.tlpSqlServerConfiguration.Name = "tlpSqlServerConfiguration"
        '
        'lblServerName
        '
        resources.ApplyResources(Me.lblServerName, "lblServerName")
        Me.lblServerName.Name = "lblServerName"
        '
        'txtUsername
        '
        Me.tlpSqlServerConfiguration.SetColumnSpan(Me.txtUsername, 2)
        resources.ApplyResources(Me.txtUsername, "txtUsername")
        Me.txtUsername.Name = "txtUsername"
        '
        'txtServerName
        '
        Me.tlpSqlServerConfiguration.SetColumnSpan(Me.txtServerName, 5)
        resources.ApplyResources(Me.txtServerName, "txtServerName")
        Me.txtServerName.Name = "txtServerName"
        '
        'rbIntegratedSecurity
        '
        resources.ApplyResources(Me.rbIntegratedSecurity, "rbIntegratedSecurity")
        Me.tlpSqlServerConfiguration.SetColumnSpan(Me.rbIntegratedSecurity, 2)
        Me.rbIntegratedSecurity.Name = "rbIntegratedSecurity"
        Me.rbIntegratedSecurity.TabStop = True
        Me.rbIntegratedSecurity.UseVisualStyleBackColor = True
        '
        'lblUserName
        '
        resources.ApplyResources(Me.lblUserName, "lblUserName")
        Me.lblUserName.Name = "lblUserName"
        '
        'rbSQLServerSecurity
        '
        resources.ApplyResources(Me.rbSQLServerSecurity, "rbSQLServerSecurity")
        Me.tlpSqlServerConfiguration.SetColumnSpan(Me.rbSQLServerSecurity, 3)
        Me.rbSQLServerSecurity.Name = "rbSQLServerSecurity"
        Me.rbSQLServerSecurity.TabStop = True
        Me.rbSQLServerSecurity.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.tlpSqlServerConfiguration.SetColumnSpan(Me.txtPassword, 2)
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.tlpSqlServerConfiguration.SetColumnSpan(Me.lblPassword, 2)
        Me.lblPassword.Name = "lblPassword"
        '
        'rbSQLServer
        '
        resources.ApplyResources(Me.rbSQLServer, "rbSQLServer")
        Me.rbSQLServer.Name = "rbSQLServer"
        Me.rbSQLServer.TabStop = True
        Me.rbSQLServer.UseVisualStyleBackColor = True
        '
        'gcVistaDB
        '
        Me.tlpFeilds.SetColumnSpan(Me.gcVistaDB, 2)
        Me.gcVistaDB.Controls.Add(Me.tlpLocalDatabase)
        resources.ApplyResources(Me.gcVistaDB, "gcVistaDB")
        Me.gcVistaDB.Name = "gcVistaDB"
        '
        'tlpLocalDatabase
        '
        resources.ApplyResources(Me.tlpLocalDatabase, "tlpLocalDatabase")
        Me.tlpLocalDatabase.Controls.Add(Me.btnBrowse, 1, 1)
        Me.tlpLocalDatabase.Controls.Add(Me.lblFolderPath, 0, 0)
        Me.tlpLocalDatabase.Controls.Add(Me.txtFolderPath, 0, 1)
        Me.tlpLocalDatabase.Name = "tlpLocalDatabase"
        '
        'btnBrowse
        '
        Me.btnBrowse.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        '
        'lblFolderPath
        '
        resources.ApplyResources(Me.lblFolderPath, "lblFolderPath")
        Me.lblFolderPath.Name = "lblFolderPath"
        '
        'txtFolderPath
        '
        resources.ApplyResources(Me.txtFolderPath, "txtFolderPath")
        Me.txtFolderPath.Name = "txtFolderPath"
        '
        'ValidationProvider1
        '
        Me.ValidationProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ValidationProvider1.ContainerControl = Me
        '
        'frmDatabaseConfiguration
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.tlpDatabaseConfiguration)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatabaseConfiguration"
        Me.ShowInTaskbar = False
        Me.tlpDatabaseConfiguration.ResumeLayout(False)
        Me.tlpButtons.ResumeLayout(False)
        CType(Me.gcDBEngine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDBEngine.ResumeLayout(False)
        Me.tlpFeilds.ResumeLayout(False)
        Me.tlpFeilds.PerformLayout()
        CType(Me.gcSQLServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSQLServer.ResumeLayout(False)
        Me.tlpSqlServerConfiguration.ResumeLayout(False)
        Me.tlpSqlServerConfiguration.PerformLayout()
        CType(Me.gcVistaDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcVistaDB.ResumeLayout(False)
        Me.tlpLocalDatabase.ResumeLayout(False)
        Me.tlpLocalDatabase.PerformLayout()
        CType(Me.ValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpDatabaseConfiguration As TableLayoutPanel
    Friend WithEvents tlpButtons As TableLayoutPanel
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcDBEngine As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpFeilds As TableLayoutPanel
    Friend WithEvents rbVistaDB As System.Windows.Forms.RadioButton
    Friend WithEvents gcSQLServer As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpSqlServerConfiguration As TableLayoutPanel
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents txtUsername As TextBox
    Friend WithEvents txtServerName As TextBox
    Friend WithEvents rbIntegratedSecurity As System.Windows.Forms.RadioButton
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents rbSQLServerSecurity As System.Windows.Forms.RadioButton
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents rbSQLServer As System.Windows.Forms.RadioButton
    Friend WithEvents gcVistaDB As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tlpLocalDatabase As TableLayoutPanel
    Friend WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblFolderPath As System.Windows.Forms.Label
    Friend WithEvents txtFolderPath As TextBox
    Friend WithEvents fbdDBFolder As FolderBrowserDialog
    Friend WithEvents ValidationProvider1 As ValidationProvider
End Class
