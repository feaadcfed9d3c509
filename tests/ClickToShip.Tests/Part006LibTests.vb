''' <summary>
''' Copies of the databases the 007 build lays out (Data/*.dat beside the tests), in a temp folder
''' that system.settings points at, brought to 6048 by the upgrade ladder as a first start does.
''' One set serves every 006 test; system.settings is put back afterwards.
''' </summary>
Public Class Part006Databases
    Implements IDisposable

    Private ReadOnly _SettingsFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DBs.DBMain).Assembly.Location), "system.settings")
    Private ReadOnly _SettingsText As String
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Part006LibTests-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        If IO.File.Exists(_SettingsFile) Then
            _SettingsText = IO.File.ReadAllText(_SettingsFile)
        Else
            ' What a first start finds: no folder chosen yet.
            IO.File.WriteAllText(_SettingsFile, "<Settings><UserName /><Password /><CurrentEngine /><DatabaseLocation /><AuthenticationMode /><FirstRun>True</FirstRun></Settings>")
        End If
        IO.Directory.CreateDirectory(Folder)
        For Each DataFile As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"), "*.dat")
            IO.File.Copy(DataFile, IO.Path.Combine(Folder, IO.Path.GetFileName(DataFile)))
        Next
        Dim Information = DBs.Services.DBSettingsService.GetDBConnectionInformation()
        Information.CurrentEngine = DBs.Enums.DBProvider.VistaDB
        Information.Location = Folder
        Information.Password = String.Empty
        Information.UserName = String.Empty
        Information.AuthenticationMode = DBs.Enums.AuthenticationEnum.Windows
        DBs.Services.DBSettingsService.SaveDBConnectionInformation(Information)
        DBs.Services.DBSettingsService.RunTempQueries()
        DBs.Services.DBSettingsService.RunTempQueries()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _SettingsText Is Nothing Then IO.File.Delete(_SettingsFile) Else IO.File.WriteAllText(_SettingsFile, _SettingsText)
        VistaDB.Provider.VistaDBConnection.ClearAllPools()
        IO.Directory.Delete(Folder, True)
    End Sub

End Class

''' <summary>
''' 006's jobs through its services on the 007 databases. The web-service calls are not here.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part006LibTests
    Implements IClassFixture(Of Part006Databases)

    Private ReadOnly _Databases As Part006Databases

    Public Sub New(Databases As Part006Databases)
        _Databases = Databases
    End Sub

    <Fact>
    Public Sub Login_TakesTheSavedPassword_AndRefusesAnother()
        UserService.SaveUserRecord(New UserRecord With {.User_Name = "Clerk", .User_Login = "clerk", .Password = "s3cret", .Active = True, .Group_ID = 1})

        Assert.Equal(CTSLib.Enums.LoginEnum.Success, UserService.PerformLogin("clerk", "s3cret"))
        Assert.Equal(CTSLib.Enums.LoginEnum.InvalidPassword, UserService.PerformLogin("clerk", "secret"))
        Assert.Equal(CTSLib.Enums.LoginEnum.InvalidUserName, UserService.PerformLogin("nobody", "s3cret"))
    End Sub

    <Fact>
    Public Sub UserGroup_IsAddedAndUpdated_WithItsPermissions()
        Dim Group As New UserGroupRecord With {.Group_Name = "Shipping", .Group_Description = "Waybills only"}
        UserGroupService.Add(Group, New List(Of UserGroupPermissionRecord) From {
            New UserGroupPermissionRecord With {.Permission_ID = 1, .Checked = True},
            New UserGroupPermissionRecord With {.Permission_ID = 2, .Checked = False}})

        Dim Saved As UserGroupRecord = Nothing
        Dim Permissions As List(Of UserGroupPermissionRecord) = Nothing
        UserGroupService.GetOne(Group.ID, Saved, Permissions)
        Permissions.Find(Function(P) P.Permission_ID = 2).Checked = True
        Saved.Group_Description = "Waybills and stock"
        UserGroupService.Update(Saved, Permissions)

        UserGroupService.GetOne(Group.ID, Saved, Permissions)
        Assert.Equal("Waybills and stock", Saved.Group_Description)
        Assert.True(Permissions.All(Function(P) P.Checked))
        Assert.Equal(2, Permissions.Count)
    End Sub

End Class
