''' <summary>
''' 011's start (StartupForm's checks) and login (frmLogin) on the databases of Part006Databases.
''' system.settings beside the 007 assembly is one per process and 007 caches it, so a test that
''' rewrites it puts it back and has 007 read it again.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011AppTests
    Implements IClassFixture(Of Part006Databases)

    Private ReadOnly _SettingsFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DBs.DBMain).Assembly.Location), "system.settings")

    Public Sub New(Databases As Part006Databases)
    End Sub

    ''' <summary>
    ''' Drops 007's copy of system.settings, as a new start of the program would.
    ''' </summary>
    Private Shared Sub RereadSettings()
        Dim Settings As Type = GetType(DBs.DBMain).Assembly.GetType("Elsazo.ClientApps.ClicktoShip.DBs.DataEntities.DBSettings")
        For Each Field As String In {"_XMLDocument", "_DBConnectionInformation"}
            Settings.GetField(Field, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
    End Sub

    <Fact>
    Public Sub FirstStart_WritesSystemSettings_AndConfiguresTheDatabasesOnce()
        Dim SettingsText As String = IO.File.ReadAllText(_SettingsFile)
        Try
            IO.File.Delete(_SettingsFile)
            RereadSettings()

            Assert.True(App.StartupForm.NeedsDatabaseConfiguration())
            ' What frmDatabaseConfiguration does with the file the start wrote.
            Dim Information = DBs.Services.DBSettingsService.GetDBConnectionInformation()
            Assert.Equal(DBs.Enums.DBProvider.NotSupported, Information.CurrentEngine)
            Information.CurrentEngine = DBs.Enums.DBProvider.VistaDB
            DBs.Services.DBSettingsService.SaveDBConnectionInformation(Information)
            DBs.Services.DBSettingsService.ClearFirstRun()

            Assert.False(App.StartupForm.NeedsDatabaseConfiguration())
        Finally
            IO.File.WriteAllText(_SettingsFile, SettingsText)
            RereadSettings()
        End Try
    End Sub

    ''' <summary>
    ''' Registration, then login when security is applied; offline only with the offline mode an
    ''' installer writes into system.settings.
    ''' </summary>
    <Fact>
    Public Sub Registration_Security_AndMode_DecideTheNextSteps()
        Dim Settings As SystemSettingRecord = SettingsService.GetSettings()
        Assert.True(App.StartupForm.NeedsRegistration())
        Assert.False(App.StartupForm.NeedsLogin())
        Assert.False(App.StartupForm.IsOfflineMode())

        Dim SettingsText As String = IO.File.ReadAllText(_SettingsFile)
        Try
            Settings.Registration_GUID = Guid.NewGuid()
            Settings.Apply_Security = True
            SettingsService.SaveSettings(Settings)
            IO.File.WriteAllText(_SettingsFile, SettingsText.Replace("</FirstRun>", "</FirstRun><Mode>544a1866-42d0-4d5c-aa71-e2d5af8307cf</Mode>"))
            RereadSettings()

            Assert.False(App.StartupForm.NeedsRegistration())
            Assert.True(App.StartupForm.NeedsLogin())
            Assert.True(App.StartupForm.IsOfflineMode())
        Finally
            Settings.Registration_GUID = Nothing
            Settings.Apply_Security = False
            SettingsService.SaveSettings(Settings)
            IO.File.WriteAllText(_SettingsFile, SettingsText)
            RereadSettings()
        End Try
    End Sub

    ''' <summary>
    ''' frmLogin's OK: a wrong password shows its message and keeps the dialog open with no one
    ''' logged in; the right one closes it with OK and logs the user in with the group's
    ''' permissions.
    ''' </summary>
    <Fact>
    Public Sub Login_WrongPasswordIsRefused_RightOneLogsTheUserIn()
        UserService.SaveUserRecord(New UserRecord With {.User_Name = "Packer", .User_Login = "packer", .Password = "pa55", .Active = True, .Group_ID = 1})
        ' As My.Application's start sets it; the validation messages are read in this language.
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        App.MainModule.LoggedInUser = Nothing
        Dim Messages As New List(Of String)
        ' Closes the message box that frmLogin opens, from inside its modal loop.
        Dim Closer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    For Each Open As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToArray()
                                        If TypeOf Open IsNot App.frmLogin Then
                                            Messages.Add(Open.Text)
                                            Open.Close()
                                        End If
                                    Next
                                End Sub
        Using Login As New App.frmLogin()
            Login.Show()
            Closer.Start()
            Login.txtUserName.Text = "packer"
            Login.txtPassword.Text = "wrong"
            Login.btnOK.PerformClick()
            Assert.Equal(System.Windows.Forms.DialogResult.None, Login.DialogResult)
            Assert.Null(App.MainModule.LoggedInUser)
            Assert.Equal({"ClickToShip"}, Messages)

            Login.txtPassword.Text = "pa55"
            Login.btnOK.PerformClick()
            Closer.Stop()
            Assert.Equal(System.Windows.Forms.DialogResult.OK, Login.DialogResult)
            Assert.Equal("packer", App.MainModule.LoggedInUser.User.User_Login)
            Assert.Equal(50, App.MainModule.LoggedInUser.Permissions.Count)
        End Using
        App.MainModule.LoggedInUser = Nothing
    End Sub

    ''' <summary>
    ''' frmLogin's OK with empty boxes is refused, and the refused box's icon stands beside it, not
    ''' in a free cell of the form's tables.
    ''' </summary>
    <Fact>
    Public Sub Login_RefusedEmptyBox_ShowsItsIconBesideIt()
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Login As New App.frmLogin()
            Login.Show()
            Login.btnOK.PerformClick()
            Dim Icon = Login.Controls.Cast(Of System.Windows.Forms.Control)().Single(Function(C) C IsNot Login.tlpLogin)
            Dim Box = Login.txtPassword.Parent.RectangleToScreen(Login.txtPassword.Bounds)
            Dim At = Icon.Parent.RectangleToScreen(Icon.Bounds)
            Assert.Equal(Box.Right, At.Left)
            Assert.InRange(At.Top, Box.Top, Box.Bottom)
        End Using
    End Sub

End Class

''' <summary>
''' The registration wizard's finish (frmRegistrationApplicationCallDialog) against the running web services.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011RegistrationTests
    Implements IClassFixture(Of Part006Databases), IClassFixture(Of Part015WebServices)

    Public Sub New(Databases As Part006Databases, Host As Part015WebServices)
    End Sub

    ''' <summary>
    ''' The wizard goes on with an empty company name; the finish is refused with the address book's
    ''' message and keeps no registration, which would have had no default shipper for new waybills.
    ''' </summary>
    <Fact>
    Public Sub Registration_WithoutCompanyName_IsRefused()
        Dim Settings As SystemSettingRecord
        Using DB As New DBs.DBMain
            Settings = DB.DB.SelectAll(Of SystemSettingRecord).Single
        End Using
        Settings.Customer_AcctNo = "100200"
        Dim Response = SettingsService.RegisterApplication(Settings,
            New AddressBookRecord With {.Company_Name = "", .Address_Line_1 = "12 Mecca Street", .City = "Amman", .Country_Code = "JO", .Tel_No = "065000000"},
            New DepartmentContactRecord With {.Dept_ContactName = "Rana", .Dept_ContactPhone = "065000000"}, New PickupRecord, New UserRecord, "4321", String.Empty)
        Assert.Contains(Response.ErrorCodes, Function(o) o.Code = "ValueCannotBeEmpty")
        Assert.True(App.StartupForm.NeedsRegistration())
    End Sub

End Class
