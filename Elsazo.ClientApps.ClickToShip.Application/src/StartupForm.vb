''' <summary>
''' The main form at start (My.Application.OnCreateMainForm): a small window that takes the user
''' through the checks in turn and then opens frmMain and closes. On the first run (no
''' system.settings yet, or its FirstRun flag) the databases are chosen in frmDatabaseConfiguration;
''' at every start frmTestDBConnection opens them and runs the next step of their upgrade; an
''' unregistered program opens the registration wizard; the mode in system.settings sets
''' MainModule.IsOffline; with security applied the user logs in. Closing any of these dialogs
''' without OK ends the program.
''' </summary>
Public Class StartupForm
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        Text = "ClickToShip"
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 80)
        Controls.Add(New Label With {.Text = "ClickToShip", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(Font.FontFamily, 16, FontStyle.Bold)})
    End Sub

    Private Sub StartupForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Start() Then My.Forms.frmMain.Show()
        Close()
    End Sub

    ''' <summary>
    ''' Runs the checks; False when the user leaves one of them.
    ''' </summary>
    Private Function Start() As Boolean
        If NeedsDatabaseConfiguration() Then
            Using Configuration As New frmDatabaseConfiguration()
                If Configuration.ShowDialog(Me) <> DialogResult.OK Then Return False
            End Using
        End If

        ' Each run of the test takes the databases one step up the upgrade ladder (from the first
        ' run's 6003, the configuration's test reaches 6047 and this one 6048); up to date, it only
        ' opens them.
        Using Test As New frmTestDBConnection(Me)
            If Not Test.Execute(True, False) Then Return False
        End Using

        If NeedsRegistration() Then
            Using Registration As New RegistrationForm()
                If Registration.ShowDialog(Me) <> DialogResult.OK Then Return False
            End Using
        End If

        MainModule.IsOffline = IsOfflineMode()

        If NeedsLogin() Then
            Using Login As New frmLogin()
                If Login.ShowDialog(Me) <> DialogResult.OK Then Return False
            End Using
        End If
        Return True
    End Function

    ''' <summary>
    ''' True on the first run. A missing system.settings (beside ClickToShipDBs.dll) is written
    ''' first, as a first run with no database chosen yet.
    ''' </summary>
    Friend Shared Function NeedsDatabaseConfiguration() As Boolean
        If Not DBs.Services.DBSettingsService.SettingsFileExist() Then
            Dim FileName As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DBs.Services.DBSettingsService).Assembly.Location), "system.settings")
            Dim Settings As New XElement("Settings", New XElement("UserName"), New XElement("Password"), New XElement("CurrentEngine"),
                                         New XElement("DatabaseLocation"), New XElement("AuthenticationMode"), New XElement("FirstRun", "True"))
            Settings.Save(FileName)
        End If
        Return DBs.Services.DBSettingsService.IsFirstRun()
    End Function

    Friend Shared Function NeedsRegistration() As Boolean
        Return Not [Lib].Services.SettingsService.AreSettingsReady()
    End Function

    Friend Shared Function IsOfflineMode() As Boolean
        Return DBs.Services.DBSettingsService.Mode() = DBs.Enums.ModeEnum.Offline
    End Function

    Friend Shared Function NeedsLogin() As Boolean
        Return [Lib].Services.SettingsService.GetSettings().Apply_Security
    End Function

End Class
