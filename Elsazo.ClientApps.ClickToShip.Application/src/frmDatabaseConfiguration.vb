' Collects database connection settings, choosing a local VistaDB folder or a SQL Server instance
' with Windows or SQL Server authentication, saves them through DBSettingsService and then tests
' them. The radio button handlers enable the matching group box and attach or detach the
' RequireToBeFilled validator on the text boxes, so ValidateChildren in the OK handler checks only
' the fields in use. On a successful test, or on database creation after a failed SQL Server test,
' the first-run flag is cleared, the SQL scripts are deleted and the form closes with OK.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs.BusinessEntities
Imports System.IO
Imports System.Reflection

Public Class frmDatabaseConfiguration

#Region "Event Handlers"

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' ValidateChildren runs the Validating handlers attached by the radio button handlers; if
        ' a required field is empty, nothing is saved or tested.
        If Me.ValidateChildren Then

            'Saving DB Connection information in config file
            Dim DBConnectionInformation As DBConnectionInformation = DBSettingsService.GetDBConnectionInformation()
            If rbVistaDB.Checked Then
                DBConnectionInformation.CurrentEngine = DBProvider.VistaDB
                DBConnectionInformation.Location = txtFolderPath.Text.Trim()
                DBConnectionInformation.Password = String.Empty
                DBConnectionInformation.UserName = String.Empty
                DBConnectionInformation.AuthenticationMode = AuthenticationEnum.Windows
            End If
            If rbSQLServer.Checked Then
                DBConnectionInformation.CurrentEngine = DBProvider.SQLServer

                DBConnectionInformation.Location = txtServerName.Text.Trim()
                If rbIntegratedSecurity.Checked Then
                    DBConnectionInformation.AuthenticationMode = AuthenticationEnum.Windows
                End If
                If rbSQLServerSecurity.Checked Then
                    DBConnectionInformation.AuthenticationMode = AuthenticationEnum.SqlServer
                    DBConnectionInformation.UserName = txtUsername.Text.Trim()
                    DBConnectionInformation.Password = txtPassword.Text.Trim()
                End If

            End If
            ' Settings are saved before the test runs, so they stay saved even when the test
            ' fails.
            DBSettingsService.SaveDBConnectionInformation(DBConnectionInformation)

            'Testing db connection
            Dim ConnectionSucceeded As Boolean = False
            Using TestDBConnection As New frmTestDBConnection(Me)
                ' The result is copied out before the Using block disposes the test form.
                TestDBConnection.Execute(False, False)
                ConnectionSucceeded = TestDBConnection.ConnectionSucceeded
            End Using

            'If the connection succeeded, the configuration is complete
            If ConnectionSucceeded = True Then

                'Clearing the flag which indicates that the application is running for the first time (needs DBs configuration, running first run wizard,etc)
                DBSettingsService.ClearFirstRun()

                'As a precaution scripts shall be deleted
                DBCreationService.DeleteSQLScripts()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()

                'Connection failed, offer the user to create new databases based on the SQL script files
            Else

                ' Only SQL Server offers database creation; AndAlso keeps the question from
                ' showing for VistaDB, so a failed VistaDB test just leaves this form open for
                ' corrections.
                If DBConnectionInformation.CurrentEngine = DBProvider.SQLServer AndAlso MessageBox.Show(Me, ResourcesHelper.DatabasesCreationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Using DBFolderPath As New frmDatabasesCreator()
                        If DBFolderPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Dim path As String = DBFolderPath.Path
                            Using DBsCreatorProgress As New frmDBsCreatorProgress(Me, path)
                                ' If creation fails or the folder dialog is cancelled, this form
                                ' stays open with the new settings already saved.
                                If DBsCreatorProgress.Execute(False) = True Then
                                    DBSettingsService.ClearFirstRun()
                                    DBCreationService.DeleteSQLScripts()
                                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                                    Me.Close()
                                End If
                            End Using
                        End If
                    End Using
                End If
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closes without saving anything, since settings are saved only in the OK handler.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmDBConfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ValidationProvider1.AddHandlers()
        ' Checking rbVistaDB raises its CheckedChanged handler, which fills the default folder and
        ' attaches the folder validator.
        rbVistaDB.Checked = True
        rbSQLServer.Checked = False
    End Sub

    Private Sub rbVistaDB_CheckedChanged(sender As Object, e As EventArgs) Handles rbVistaDB.CheckedChanged
        If (rbVistaDB.Checked) Then
            gcVistaDB.Enabled = True
            gcSQLServer.Enabled = False

            ' Forcing integrated security runs its handler, which clears and disables the
            ' credentials and detaches their validators.
            rbIntegratedSecurity.Checked = True

            AddHandler txtFolderPath.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            RemoveHandler txtServerName.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ' Removes any error icon left on the server field, which is now disabled and no longer
            ' validated.
            ValidationProvider1.SetError(txtServerName, String.Empty)

            ' Default folder is a Data subfolder beside the running assembly, e.g. an assembly in
            ' C:\App gives C:\App\Data.
            txtFolderPath.Text = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Data")
            txtServerName.Text = String.Empty
            txtFolderPath.Focus()
        End If
    End Sub

    Private Sub rbSQLServer_CheckedChanged(sender As Object, e As EventArgs) Handles rbSQLServer.CheckedChanged
        If (rbSQLServer.Checked) Then
            gcVistaDB.Enabled = False
            gcSQLServer.Enabled = True

            ' Same reset as for VistaDB, so SQL Server starts with Windows authentication.
            rbIntegratedSecurity.Checked = True

            RemoveHandler txtFolderPath.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            ' Clears any error icon on the folder field once it stops being validated.
            ValidationProvider1.SetError(txtFolderPath, String.Empty)
            AddHandler txtServerName.Validating, AddressOf ValidationProvider1.RequireToBeFilled

            ' Both fields are emptied so the server name must be typed before OK passes
            ' validation.
            txtFolderPath.Text = String.Empty
            txtServerName.Text = String.Empty
            txtServerName.Focus()
        End If
    End Sub

    Private Sub rbIntegratedSecurity_CheckedChanged(sender As Object, e As EventArgs) Handles rbIntegratedSecurity.CheckedChanged
        If rbIntegratedSecurity.Checked = True Then
            txtUsername.Enabled = False
            txtPassword.Enabled = False

            ' Credentials are cleared so values typed under SQL Server authentication are not kept
            ' on the disabled boxes.
            txtUsername.Text = String.Empty
            txtPassword.Text = String.Empty

            RemoveHandler txtUsername.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            RemoveHandler txtPassword.Validating, AddressOf ValidationProvider1.RequireToBeFilled

            ValidationProvider1.SetError(txtUsername, String.Empty)
            ValidationProvider1.SetError(txtPassword, String.Empty)
        End If
    End Sub

    Private Sub rbSQLServerSecurity_CheckedChanged(sender As Object, e As EventArgs) Handles rbSQLServerSecurity.CheckedChanged
        If rbSQLServerSecurity.Checked = True Then
            txtUsername.Enabled = True
            txtPassword.Enabled = True

            ' Username and password become required only while SQL Server authentication is
            ' selected.
            AddHandler txtUsername.Validating, AddressOf ValidationProvider1.RequireToBeFilled
            AddHandler txtPassword.Validating, AddressOf ValidationProvider1.RequireToBeFilled
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        If fbdDBFolder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Only an OK result replaces the folder path; cancelling the browser keeps the current
            ' text.
            txtFolderPath.Text = fbdDBFolder.SelectedPath
        End If
    End Sub

#End Region

End Class
