''' <summary>
''' 007's jobs on the VistaDB stand-in, over copies of the databases the build lays out (Data/*.dat
''' beside the tests) in a temp folder. system.settings beside the 007 assembly is one per process,
''' so these tests share a collection and leave the file as they found it.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part007DBsTests
    Implements IDisposable

    Private ReadOnly _AssemblyFolder As String = IO.Path.GetDirectoryName(GetType(DBs.DBMain).Assembly.Location)
    Private ReadOnly _SettingsFile As String = IO.Path.Combine(_AssemblyFolder, "system.settings")
    Private ReadOnly _Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Part007DBsTests-" & Guid.NewGuid.ToString("N"))
    ''' <summary>Nothing when there was no settings file before.</summary>
    Private ReadOnly _SettingsText As String

    Public Sub New()
        If IO.File.Exists(_SettingsFile) Then
            _SettingsText = IO.File.ReadAllText(_SettingsFile)
        Else
            ' What a first start finds: no folder chosen yet.
            IO.File.WriteAllText(_SettingsFile, "<Settings><UserName /><Password /><CurrentEngine /><DatabaseLocation /><AuthenticationMode /><FirstRun>True</FirstRun></Settings>")
        End If
        IO.Directory.CreateDirectory(_Folder)
        For Each DataFile As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"), "*.dat")
            IO.File.Copy(DataFile, IO.Path.Combine(_Folder, IO.Path.GetFileName(DataFile)))
        Next
        UseFolder(_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _SettingsText Is Nothing Then IO.File.Delete(_SettingsFile) Else IO.File.WriteAllText(_SettingsFile, _SettingsText)
        IO.Directory.Delete(_Folder, True)
    End Sub

    ''' <summary>
    ''' As frmDatabaseConfiguration saves the VistaDB choice.
    ''' </summary>
    Private Shared Sub UseFolder(Folder As String)
        Dim Information = DBs.Services.DBSettingsService.GetDBConnectionInformation()
        Information.CurrentEngine = DBs.Enums.DBProvider.VistaDB
        Information.Location = Folder
        Information.Password = String.Empty
        Information.UserName = String.Empty
        Information.AuthenticationMode = DBs.Enums.AuthenticationEnum.Windows
        DBs.Services.DBSettingsService.SaveDBConnectionInformation(Information)
    End Sub

    Private Shared Function MainVersion() As Integer
        Using Main As New DBs.DBMain()
            Return Main.DB.SelectAll(Of DBs.DataEntities.DBRecord)().Find(Function(Record) Record.ID = 1).Version
        End Using
    End Function

    <Fact>
    Public Sub DatabaseFolderAndLanguage_AreSaved_AndReadBackFromTheFile()
        DBs.Services.DBSettingsService.SaveSelectedLanguageCode("tr")

        Dim Information = DBs.Services.DBSettingsService.GetDBConnectionInformation()
        Assert.Equal(_Folder, Information.Location)
        Assert.Equal(DBs.Enums.DBProvider.VistaDB, Information.CurrentEngine)
        Assert.Equal(DBs.Enums.AuthenticationEnum.Windows, Information.AuthenticationMode)
        Assert.Equal("tr", DBs.Services.DBSettingsService.GetSelectedLanguageCode())
        Assert.Contains(_Folder, IO.File.ReadAllText(_SettingsFile))
    End Sub

    ''' <summary>
    ''' As frmTestDBConnection runs at each configuration: each run takes one branch of the ladder,
    ''' so from 6003 the first run ends at 6047, the second takes the 6047 branch to 6048, and a
    ''' third finds no branch.
    ''' </summary>
    <Fact>
    Public Sub TestConnection_AndTheUpgradeRuns_BringFreshDatabasesTo6048()
        Assert.False(DBs.Services.DBSettingsService.TestConnection().HasErrors)
        Assert.Equal(6003, MainVersion())

        DBs.Services.DBSettingsService.RunTempQueries()
        Assert.Equal(6047, MainVersion())
        DBs.Services.DBSettingsService.RunTempQueries()
        Assert.Equal(6048, MainVersion())
        DBs.Services.DBSettingsService.RunTempQueries()
        Assert.Equal(6048, MainVersion())

        Using Main As New DBs.DBMain()
            Assert.Equal(1L, CLng(Main.DB.ExecuteScalar("SELECT COUNT(*) FROM ImportFieldDefinitions WHERE ID = 72")))
        End Using
    End Sub

    <Fact>
    Public Sub TestConnection_NamesEveryDatabaseThatDoesNotOpen()
        UseFolder(IO.Path.Combine(_Folder, "none"))

        Dim Response = DBs.Services.DBSettingsService.TestConnection()

        Assert.Equal({"Main", "Global", "Region A", "Region B", "Region C", "Region D", "AddressBook", "Local"},
                     Response.ErrorCodes.Select(Function(Code) Code.Arguments(0)))
    End Sub

    <Fact>
    Public Sub FixDatabase_PacksAndRepairsTheConfiguredDatabase()
        DBs.Services.DBActionsService.FixDatabase(DBs.Enums.DBFileEnum.MainDB)

        Assert.Equal(6003, MainVersion())
    End Sub

    ''' <summary>
    ''' The shipped files are encrypted (EncryptionHelper); the first start decrypts them in the
    ''' Data folder beside the 007 assembly and packs them with the database password.
    ''' </summary>
    <Fact>
    Public Sub EncryptedDatabase_IsDecrypted_ThenPacked()
        Dim DataFile As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(_AssemblyFolder, "Data")).FullName, "AddressBook.dat")
        Dim Original As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(_Folder, "AddressBook.dat"))
        Try
            IO.File.WriteAllBytes(DataFile, Original)
            DBs.EncryptionHelper.EncryptFile(DataFile, DBs.DBPassword.Password)
            Assert.NotEqual(Original, IO.File.ReadAllBytes(DataFile))

            Assert.True(DBs.Services.DBActionsService.DecryptDecompressDatabase(DBs.Enums.DBFileEnum.AddressbookDB))
            Assert.Equal(Original, IO.File.ReadAllBytes(DataFile))
            ' The .enc.bak copy marks the file as done: a second call leaves it alone.
            Assert.False(DBs.Services.DBActionsService.DecryptDecompressDatabase(DBs.Enums.DBFileEnum.AddressbookDB))

            Assert.True(DBs.Services.DBActionsService.EncryptDatabase(DBs.Enums.DBFileEnum.AddressbookDB))
            DBs.Services.DBActionsService.DeleteBackupFiles()
            Assert.False(IO.File.Exists(DataFile & ".enc.bak"))
            ' An upgrade packs only files in an older format.
            Assert.False(DBs.Services.DBActionsService.EncryptDatabase(DBs.Enums.DBFileEnum.AddressbookDB, True))

            IO.File.Copy(DataFile, IO.Path.Combine(_Folder, "AddressBook.dat"), True)
            Using AddressBook As New DBs.DBAddressbook()
                Assert.Equal(0L, CLng(AddressBook.DB.ExecuteScalar("SELECT COUNT(*) FROM AddressBook")))
            End Using
        Finally
            IO.File.WriteAllBytes(DataFile, Original)
            For Each Extension As String In {".dec.bak", ".enc.bak", ".backupCopy", ".bak"}
                IO.File.Delete(DataFile & Extension)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub RegionCodes_AToD_OpenTheirFiles_AnyOtherCodeOpensMain()
        For Each Code As String In {"A", "B", "C", "D", "a", "E", ""}
            Using Region As New DBs.DBRegion(Code)
                Dim FileName As String = IO.Path.GetFileName(CType(Region.DB.Connection, Common.DbConnection).DataSource)
                Assert.Equal(If("ABCD".Contains(Code) AndAlso Code <> "", "Region" & Code & ".dat", "Main.dat"), FileName)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Add_SetsTheIdentity_AndSelectByKeyReadsTheRecordBack()
        Using Main As New DBs.DBMain()
            Dim Record As Object = New DBs.DataEntities.DBRecord With {.ComponentType = 10, .Name = "Reports", .FileName = "ClickToShipReports.dll",
                                                                .OpenMode = VistaDB.VistaDBDatabaseOpenMode.NonexclusiveReadOnly, .Version = 6048}
            Main.DB.Add(Record)

            Dim Found = Main.DB.SelectByKey(Of DBs.DataEntities.DBRecord)(Record.ID)

            Assert.Equal(9, Record.ID)
            Assert.Equal({"Reports", "ClickToShipReports.dll"}, {Found.Name, Found.FileName})
            Assert.Equal(VistaDB.VistaDBDatabaseOpenMode.NonexclusiveReadOnly, Found.OpenMode)
            Assert.Equal(6048, Found.Version)
            Assert.Null(Found.Description)
        End Using
    End Sub

    ''' <summary>
    ''' One upgrade run (one start) from 6003: the manifest recipient stays as the user left it, and
    ''' the short-code columns that the waybills of that session are saved with are there already.
    ''' </summary>
    <Fact>
    Public Sub FirstUpgradeRun_KeepsTheManifestRecipient_AndAddsTheShortCodeFields()
        DBs.Services.DBSettingsService.RunTempQueries()

        Assert.Equal(6047, MainVersion())
        Using Main As New DBs.DBMain()
            Assert.Equal("", CStr(Main.DB.ExecuteScalar("SELECT ManifestToFile_EmailTo FROM System_Settings")))
            Assert.Equal(0L, CLng(Main.DB.ExecuteScalar("SELECT COUNT(*) FROM Waybills WHERE ShortCode IS NULL")))
            Assert.Equal(1L, CLng(Main.DB.ExecuteScalar("SELECT COUNT(*) FROM ImportFieldDefinitions WHERE ID = 72")))
        End Using
    End Sub

End Class
