''' <summary>
''' MakeDatabases ScriptsFolder DataFolder: makes Main, Global, Local, AddressBook and RegionA-D .dat
''' files in DataFolder from the object creation scripts (and the per-region rows), replacing any
''' that exist. Statements are split on "$" as DBCreationService does.
''' </summary>
Module Program

    Function Main(Args As String()) As Integer
        Dim ScriptsFolder As String = Args(0)
        Dim DataFolder As String = Args(1)
        Directory.CreateDirectory(DataFolder)

        MakeDatabase(DataFolder, "Main.dat", ScriptsFolder, "MainDBObjectsCreationScript.sql")
        MakeDatabase(DataFolder, "Global.dat", ScriptsFolder, "GlobalDBObjectsCreationScript.sql")
        MakeDatabase(DataFolder, "Local.dat", ScriptsFolder, "LocalDBObjectsCreationScript.sql")
        MakeDatabase(DataFolder, "AddressBook.dat", ScriptsFolder, "AddressBookDBObjectsCreationScript.sql")
        For Each Region As String In {"A", "B", "C", "D"}
            MakeDatabase(DataFolder, "Region" & Region & ".dat", ScriptsFolder, "RegionDBObjectsCreationScript.sql", "Region" & Region & "Data.sql")
        Next
        Return 0
    End Function

    Private Sub MakeDatabase(DataFolder As String, FileName As String, ScriptsFolder As String, ParamArray Scripts As String())
        Dim DatabasePath As String = Path.Combine(DataFolder, FileName)
        ' An empty file is an empty SQLite database.
        File.WriteAllBytes(DatabasePath, New Byte() {})
        Using Connection As New VistaDBConnection(New VistaDBConnectionStringBuilder With {.DataSource = DatabasePath}.ConnectionString)
            Connection.Open()
            Using Transaction = Connection.BeginTransaction()
                For Each Script As String In Scripts
                    For Each Statement As String In File.ReadAllText(Path.Combine(ScriptsFolder, Script)).Split(New String() {"$"}, StringSplitOptions.RemoveEmptyEntries)
                        ' Comment lines are dropped; SQLite has no stored procedures (the server's
                        ' RebuildIndexes), so those are left to SQL Server.
                        Dim Sql As String = String.Join(vbLf, Statement.Split({vbCrLf, vbLf}, StringSplitOptions.None).Where(Function(Line) Not Line.TrimStart().StartsWith("--"))).Trim()
                        If Sql = String.Empty OrElse Sql.StartsWith("CREATE PROCEDURE", StringComparison.OrdinalIgnoreCase) Then Continue For
                        Using Command As New VistaDBCommand(Sql, Connection)
                            Command.Transaction = Transaction
                            Command.ExecuteNonQuery()
                        End Using
                    Next
                Next
                Transaction.Commit()
            End Using
        End Using
        Console.WriteLine("MakeDatabases: " & DatabasePath)
    End Sub

End Module
