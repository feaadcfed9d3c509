' Gathers the installed version of each upgradeable component, sends the list to the server
' through the proxy, and stores tasks and DB records in the local database.
' PrepareUpgradeTaskRecords builds the request list. ProcessUpgradeTasks replaces that list with
' the server's reply, and SaveUpgradeTasks persists it. StartUpgradeProcedure and
' StopUpgradeProcedure set the UpgradeInProcess flag in System_Settings to '1' and '0'.
' StartUpgradeManager hands control to UpgradeManager.exe by ending this process.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports System.IO
Imports System.Reflection
Imports Elsazo.ClientApps.Lib.Framework

Namespace Services

    Public Class UpgradingService

        Public Shared Function PrepareUpgradeTaskRecords() As List(Of UpgradeTaskRecord)
            Dim DBRecords = GetAllDBRecords()
            ' The finished list holds nine records: Main from Program_Version, six database
            ' components, Reports and Upgrade Manager.
            Dim UpgradeTaskRecords As New List(Of UpgradeTaskRecord) From {New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.Main, .ComponentName = "Main Application", .CurrentVersion = SettingsService.GetSystemVersion}}

            ' Each database version comes from the DBRecord with a fixed ID (2, 3, 5 to 8); if one
            ' is absent, Find returns Nothing and reading Version throws NullReferenceException.
            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.AddressBookDB, .ComponentName = "AddressBook Data", .CurrentVersion = DBRecords.Find(Function(Record) Record.ID = 2).Version})
            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.GlobalDB, .ComponentName = "Global Data", .CurrentVersion = DBRecords.Find(Function(Record) Record.ID = 3).Version})
            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.RegionADB, .ComponentName = "Region A Data", .CurrentVersion = DBRecords.Find(Function(Record) Record.ID = 5).Version})
            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.RegionBDB, .ComponentName = "Region B Data", .CurrentVersion = DBRecords.Find(Function(Record) Record.ID = 6).Version})
            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.RegionCDB, .ComponentName = "Region C Data", .CurrentVersion = DBRecords.Find(Function(Record) Record.ID = 7).Version})
            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.RegionDDB, .ComponentName = "Region D Data", .CurrentVersion = DBRecords.Find(Function(Record) Record.ID = 8).Version})

            ' The Reports version is the first AssemblyVersionAttrib on ClickToShipReports.dll in
            ' the application's base directory; a missing file or attribute throws here.
            Dim ReportsModuleVersionInfo As AssemblyVersionAttrib = CType(Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ClickToShipReports.dll")).GetCustomAttributes(GetType(AssemblyVersionAttrib), False)(0), AssemblyVersionAttrib)

            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.Reports, .ComponentName = "Reports Module", .CurrentVersion = ReportsModuleVersionInfo.Version})


            ' UpgradeManager.exe is loaded reflection-only, where field values can't be read with
            ' GetValue, so the value is taken with GetRawConstantValue, which requires the field
            ' to be a Const.
            Dim UpgradeManagerVerField As System.Reflection.FieldInfo = Assembly.ReflectionOnlyLoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpgradeManager.exe")).GetType("Elsazo.ClientApps.ClickToShip.UpgradeManager.Constants").GetField("ApplicationVersion")
            UpgradeTaskRecords.Add(New UpgradeTaskRecord With {.ComponentType = ComponentTypeEnum.UpgradeManager, .ComponentName = "Upgrade Manager", .CurrentVersion = CType(UpgradeManagerVerField.GetRawConstantValue, Integer)})

            Return UpgradeTaskRecords

        End Function

        ''' <summary>
        ''' The proxy is disposed as soon as the call returns; the caller's list is replaced with
        ''' the server's, or with an empty list if the server sends none.
        ''' </summary>
        Public Shared Sub ProcessUpgradeTasks(ByRef UpgradeTaskRecords As List(Of UpgradeTaskRecord))
            Using ProxyClient As New Proxy.ClickToShipServerClient
                ProxyClient.CheckForUpdates(GetClientInfo(), UpgradeTaskRecords)
            End Using
        End Sub

        Public Shared Sub DeleteAllUpgradeTaskRecords()
            Using DB As New DBMain(False)
                DB.DB.DeleteAll(Of UpgradeTaskRecord)()
            End Using
        End Sub

        ''' <summary>
        ''' Deletes every stored task and adds the given ones inside one transaction, so once
        ''' CompleteTransaction runs the table holds exactly this list.
        ''' </summary>
        Public Shared Sub SaveUpgradeTasks(UpgradeTaskRecords As List(Of UpgradeTaskRecord))
            Using DB As New DBMain(True)
                DB.DB.DeleteAll(Of UpgradeTaskRecord)()
                For Each UTR In UpgradeTaskRecords
                    DB.DB.Add(UTR)
                Next
                DB.DB.CompleteTransaction()
            End Using
        End Sub

        Public Shared Sub SaveUpgradeTask(ByRef UpgradeTaskRecord As UpgradeTaskRecord)
            Using DB As New DBMain(False)
                ' An ID of 0 marks a record not yet stored, so it is inserted; any other ID
                ' updates the existing row.
                If UpgradeTaskRecord.ID = 0 Then
                    DB.DB.Add(UpgradeTaskRecord)
                Else
                    DB.DB.Update(UpgradeTaskRecord)
                End If
            End Using
        End Sub

        Public Shared Function GetAllUpgradeTasksByStatus(Status As UpgradeTaskStatusEnum) As List(Of UpgradeTaskRecord)
            Using DB As New DBMain(False)
                ' The Status filter is passed the enum's integer value, so it is converted before
                ' filtering.
                Return DB.DB.SelectAll(Of UpgradeTaskRecord)("Status", Convert.ToInt32(Status))
            End Using
        End Function

        Public Shared Function GetAllDBRecords() As List(Of DBRecord)
            Using DB As New DBMain(False)
                Return DB.DB.SelectAll(Of DBRecord)()
            End Using
        End Function

        Public Shared Sub SaveDBRecord(DBRecord As DBRecord)
            Using DB As New DBMain(False)
                If DBRecord.ID = 0 Then
                    DB.DB.Add(DBRecord)
                Else
                    DB.DB.Update(DBRecord)
                End If
            End Using
        End Sub

        Public Shared Sub StartUpgradeProcedure()
            Using DB As New DBMain(False)
                DB.DB.ExecuteNonQuery("UPDATE System_Settings SET UpgradeInProcess = '1'")
            End Using
        End Sub

        Public Shared Sub StopUpgradeProcedure()
            Using DB As New DBMain(False)
                DB.DB.ExecuteNonQuery("UPDATE System_Settings SET UpgradeInProcess = '0'")
            End Using
        End Sub

        Public Shared Sub StartUpgradeManager()
            ' The current process exits with code 0 right after starting the manager, so nothing
            ' after this call runs.
            Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "UpgradeManager.exe"))
            Environment.Exit(0)
        End Sub

        Public Shared Function GetClientInfo() As ClientInfo
            Using DB As New DBMain(False)
                Dim RegistrationGuid As Object = DB.DB.ExecuteScalar("SELECT Registration_GUID FROM System_Settings")
                ' Station_ID is read as an Object and assigned to the String Entity by implicit
                ' conversion.
                Dim StationID As Object = DB.DB.ExecuteScalar("SELECT Station_ID FROM System_Settings")

                ' A Nothing result skips the cast and leaves the Guid at its default.
                ' ApplicationVersion is Constants.ApplicationVersion, not Program_Version from
                ' System_Settings.
                Return New ClientInfo With {.RegistrationGuid = If(RegistrationGuid Is Nothing, Nothing, CType(RegistrationGuid, Guid)),
                                            .Entity = StationID,
                                            .ApplicationVersion = Constants.ApplicationVersion,
                                            .OSWindowsVersion = SettingsService.GetOSVersion()}
            End Using
        End Function

    End Class

End Namespace
