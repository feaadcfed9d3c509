''' <summary>
''' Check for upgrades and the Upgrade Manager (013) against the upgrade server stand-in
''' (stubs/UpgradeServer), started here on the address of the tests' ClickToShipServer.IClickToShip
''' setting with a release folder of its own.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part013UpgradeTests
    Implements IClassFixture(Of Part006Databases)

    Private ReadOnly _Databases As Part006Databases

    Public Sub New(Databases As Part006Databases)
        _Databases = Databases
    End Sub

    ''' <summary>
    ''' As frmCheckForUpgrades stores the components the server has newer versions of, and as the
    ''' Upgrade Manager then runs them: the Global data set (6003 in a fresh set) gets release 6049.
    ''' </summary>
    <Fact>
    Public Sub CheckForUpgrades_StoresTheNewerGlobalDataSet_AndTheManagerAppliesIt()
        Dim Releases As String = IO.Path.Combine(_Databases.Folder, "Releases")
        IO.Directory.CreateDirectory(Releases)
        IO.File.WriteAllText(IO.Path.Combine(Releases, "6049.GlobalDB.sql"), "INSERT INTO Currencies (Currency_Code, Currency_Name) VALUES ('KWD', 'Kuwaiti Dinar')")
        ' A registered installation, as the first start leaves it.
        Using DB As New DBs.DBMain()
            Dim Settings = DB.DB.SelectAll(Of SystemSettingRecord)().Single()
            Settings.Registration_GUID = Guid.NewGuid()
            SettingsService.SaveSettings(Settings)
        End Using

        Dim Address As String = Configuration.ConfigurationManager.AppSettings("ClickToShipServer.IClickToShip")
        Using Server = Process.Start(New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpgradeServer.exe"), $"{Address} ""{Releases}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Try
                ' Its first line says it listens.
                Server.StandardOutput.ReadLine()

                Dim Tasks = UpgradingService.PrepareUpgradeTaskRecords()
                UpgradingService.ProcessUpgradeTasks(Tasks)
                UpgradingService.SaveUpgradeTasks(Tasks.FindAll(Function(Task) Task.AvailableVersion > Task.CurrentVersion))

                Dim Saved = Assert.Single(UpgradingService.GetAllUpgradeTasksByStatus(DBs.Enums.UpgradeTaskStatusEnum.NotStarted))
                Assert.Equal({CInt(DBs.Enums.ComponentTypeEnum.GlobalDB), 6003, 6049}, {Saved.ComponentType, Saved.CurrentVersion, Saved.AvailableVersion})

                ' The Upgrade Manager's run of the saved tasks (its Main then starts ClickToShip.exe).
                Dim Manager = Reflection.Assembly.Load("UpgradeManager")
                Dim UpgradeContext = Activator.CreateInstance(Manager.GetType("Elsazo.ClientApps.ClickToShip.UpgradeManager.Context"), _Databases.Folder, AppDomain.CurrentDomain.BaseDirectory, IO.Path.Combine(_Databases.Folder, "Temp"), False, "127.0.0.1", False, "")
                Manager.GetType("Elsazo.ClientApps.ClickToShip.UpgradeManager.MainModule").GetMethod("ApplyUpgradeTasks", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {UpgradeContext})

                Assert.Equal(Saved.ID, Assert.Single(UpgradingService.GetAllUpgradeTasksByStatus(DBs.Enums.UpgradeTaskStatusEnum.Completed)).ID)
                Assert.Equal(6049, UpgradingService.GetAllDBRecords().Find(Function(Record) Record.ID = 3).Version)
                Using DB As New DBs.DBGlobal()
                    Assert.Equal("Kuwaiti Dinar", DB.DB.ExecuteScalar("SELECT Currency_Name FROM Currencies WHERE Currency_Code = 'KWD'"))
                End Using
            Finally
                Server.Kill()
            End Try
        End Using
    End Sub

End Class
