' Lets the user view and change the stored database location, which is a folder path for VistaDB
' or a host name for SQL Server. The form shows the saved value on load and keeps a copy of it. On
' save, a changed value is written to the settings before the connection test runs, because the
' test reads those settings. If the test fails, the original value is written back and the form
' stays open.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services

Public Class frmDatabasePath

    ''' <summary>
    ''' Location as loaded. Save compares against it to detect a change, and a failed test restores
    ''' it.
    ''' </summary>
    Private _OriginalDBLocation As String = String.Empty

    Private Sub frmDBPath_Load(sender As Object, e As EventArgs) Handles Me.Load
        ValidationProvider1.AddHandlers()

        Select Case DBSettingsService.GetDBConnectionInformation().CurrentEngine
            Case Enums.DBProvider.VistaDB
                lblDBLocation.Text = "Database Folder Path"
            Case Enums.DBProvider.SQLServer

                lblDBLocation.Text = "SQL Server Host Name"
                ' A folder picker does not fit a host name, so Browse is turned off for SQL
                ' Server.
                btnBrowse.Enabled = False
        End Select

        _OriginalDBLocation = DBSettingsService.GetDBConnectionInformation().Location

        txtDBLocation.Text = _OriginalDBLocation
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If ValidateChildren() Then
            Dim DBSettings = DBSettingsService.GetDBConnectionInformation()
            ' The comparison ignores case and surrounding spaces, so "C:\Data " and "c:\data"
            ' count as unchanged.
            If Not _OriginalDBLocation.Trim().ToUpper() = txtDBLocation.Text.Trim().ToUpper() Then
                DBSettings.Location = txtDBLocation.Text.Trim()
                DBSettingsService.SaveDBConnectionInformation(DBSettings)

                Dim bTestSucceeded As Boolean = False
                Using frmTest As New frmTestDBConnection(Me)
                    frmTest.Execute(True, False)
                    bTestSucceeded = frmTest.ConnectionSucceeded
                End Using

                If Not bTestSucceeded Then
                    txtDBLocation.Text = _OriginalDBLocation
                    DBSettings.Location = txtDBLocation.Text.Trim()
                    DBSettingsService.SaveDBConnectionInformation(DBSettings)
                    ' Returning here leaves the form open so the user can try another value.
                    Return
                End If

                DialogResult = DialogResult.OK
                Close()
            Else
                ' Nothing was changed, so the form closes without setting OK, and callers see no
                ' change.
                Close()
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim dr = fbdLocation.ShowDialog(Me)
        If dr = DialogResult.OK Then
            txtDBLocation.Text = fbdLocation.SelectedPath
        End If
    End Sub

End Class
