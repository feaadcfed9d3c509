''' <summary>
''' The Upgrade Manager's start. ClickToShip saves the upgrade tasks, starts this program from its
''' own folder and closes; this applies each saved task and starts ClickToShip again.
''' </summary>
Friend Module MainModule

    ''' <summary>
    ''' The program file that each program component is delivered as.
    ''' </summary>
    Private ReadOnly ComponentFiles As New Dictionary(Of ComponentTypeEnum, String) From {
        {ComponentTypeEnum.Main, "ClickToShip.exe"},
        {ComponentTypeEnum.Reports, "ClickToShipReports.dll"},
        {ComponentTypeEnum.UpgradeManager, "UpgradeManager.exe"}}

    Friend Sub Main()
        Dim Settings = SettingsService.GetSettings()
        Dim ApplicationPath As String = AppDomain.CurrentDomain.BaseDirectory
        ' The working folder is the Temp folder where ClickToShip looks for a new Upgrade Manager.
        Dim UpgradeContext As New Context(DBSettingsService.GetDBConnectionInformation.Location, ApplicationPath, Path.Combine(ApplicationPath, "Temp"), Settings.WebServerSecureConnection, Settings.WebServerName, Settings.Use_DefaultProxy, Settings.Proxy_ServerName)

        UpgradingService.StartUpgradeProcedure()
        ApplyUpgradeTasks(UpgradeContext)
        UpgradingService.StopUpgradeProcedure()

        Process.Start(Path.Combine(UpgradeContext.ApplicationPath, "ClickToShip.exe"))
    End Sub

    ''' <summary>
    ''' Each task not yet started: its release from the upgrade server, applied to the data set or
    ''' program it names. A task whose release can't be had or applied is marked Invalid.
    ''' </summary>
    Friend Sub ApplyUpgradeTasks(UpgradeContext As Context)
        Dim Client = UpgradingService.GetClientInfo()
        Using ProxyClient As New Proxy.ClickToShipServerClient
            For Each Task In UpgradingService.GetAllUpgradeTasksByStatus(UpgradeTaskStatusEnum.NotStarted)
                Task.Status = UpgradeTaskStatusEnum.InProgress
                UpgradingService.SaveUpgradeTask(Task)
                Try
                    Task.Status = ApplyRelease(UpgradeContext, Task, ProxyClient.GetNewReleaseScript(Client, Task.AvailableVersion))
                Catch ex As Exception
                    Console.Error.WriteLine("{0}: {1}", Task.ComponentName, ex.Message)
                    Task.Status = UpgradeTaskStatusEnum.Invalid
                End Try
                UpgradingService.SaveUpgradeTask(Task)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A data set's release is SQL, run on its database, whose DBs row then takes the new version.
    ''' A program's release is its file (Base64), written to the working folder and put in place;
    ''' the running Upgrade Manager's own file stays there, Downloaded, for ClickToShip to move at
    ''' its next start.
    ''' </summary>
    Private Function ApplyRelease(UpgradeContext As Context, Task As UpgradeTaskRecord, Script As String) As UpgradeTaskStatusEnum
        Dim ComponentType = CType(Task.ComponentType, ComponentTypeEnum)

        If ComponentFiles.ContainsKey(ComponentType) Then
            Dim Downloaded As String = Path.Combine(UpgradeContext.WorkingDirectoryPath, ComponentFiles(ComponentType))
            Directory.CreateDirectory(UpgradeContext.WorkingDirectoryPath)
            File.WriteAllBytes(Downloaded, Convert.FromBase64String(Script))
            If ComponentType = ComponentTypeEnum.UpgradeManager Then Return UpgradeTaskStatusEnum.Downloaded

            File.Copy(Downloaded, Path.Combine(UpgradeContext.ApplicationPath, ComponentFiles(ComponentType)), True)
            File.Delete(Downloaded)
            ' The main program's version is the one SettingsService.GetSystemVersion reads.
            If ComponentType = ComponentTypeEnum.Main Then
                Using DB As New DBMain(False)
                    Dim Command = DB.DB.Connection.CreateCommand()
                    Command.CommandText = "UPDATE System_Settings SET Program_Version = @Version"
                    Dim Version = Command.CreateParameter()
                    Version.ParameterName = "@Version"
                    Version.Value = Task.AvailableVersion
                    Command.Parameters.Add(Version)
                    Command.ExecuteNonQuery()
                End Using
            End If
            Return UpgradeTaskStatusEnum.Completed
        End If

        Select Case ComponentType
            Case ComponentTypeEnum.AddressBookDB
                Using DB As New DBAddressbook(False)
                    DB.DB.ExecuteNonQuery(Script)
                End Using
            Case ComponentTypeEnum.GlobalDB
                Using DB As New DBGlobal(False)
                    DB.DB.ExecuteNonQuery(Script)
                End Using
            Case ComponentTypeEnum.LocalDB
                Using DB As New DBLocal(False)
                    DB.DB.ExecuteNonQuery(Script)
                End Using
            Case ComponentTypeEnum.RegionADB, ComponentTypeEnum.RegionBDB, ComponentTypeEnum.RegionCDB, ComponentTypeEnum.RegionDDB
                ' The region letters A to D follow the components' order.
                Using DB As New DBRegion("ABCD"(ComponentType - ComponentTypeEnum.RegionADB), False)
                    DB.DB.ExecuteNonQuery(Script)
                End Using
        End Select

        Dim DBRecord = UpgradingService.GetAllDBRecords().Find(Function(Record) Record.ComponentType = Task.ComponentType)
        DBRecord.Version = Task.AvailableVersion
        UpgradingService.SaveDBRecord(DBRecord)
        Return UpgradeTaskStatusEnum.Completed
    End Function

End Module
