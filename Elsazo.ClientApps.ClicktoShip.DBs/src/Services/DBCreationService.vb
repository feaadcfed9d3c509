' Builds the application's SQL Server databases from script files beside the running assembly and
' fills some of them from local VistaDB .dat files. For each DBFileEnum value, CreateDB picks a
' database name such as CTS_RegionA and creates the database through master. It then runs the
' objects script inside the new database. For the region and global databases it also bulk-copies
' reference tables and then runs the RebuildIndexes procedure. Every SQL connection is built from
' the server and authentication settings of DBSettingsService. DeleteSQLScripts removes the script
' files, so it must come after every CreateDB call that needs them.
Imports System.IO
Imports System.Reflection
Imports Elsazo.ClientApps.ClicktoShip.DBs.BusinessEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports System.Data.SqlClient

Namespace Services
    Public Class DBCreationService
        Private Const _SQLConnectionString As String = "Data Source={0};Initial Catalog={1};{2};"
        Private Const _IntegratedSecurity As String = "Integrated Security=SSPI"
        Private Const _SQLSecurity As String = "User Id={0};Password={1};"


#Region "Public"

        ''' <summary>
        ''' The same DBCreationScript.sql serves every database; only the name and the objects
        ''' script differ. Only the four region databases and the global one receive data, and an
        ''' enum value with no case here does nothing.
        ''' </summary>
        Public Shared Sub CreateDB(ByVal DBType As DBFileEnum, ByVal DBPathOnServer As String)
            Select Case DBType
                Case DBFileEnum.RegionADB
                    RunDBCreationScript("CTS_RegionA", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_RegionA", "RegionDBObjectsCreationScript.sql")
                    PopulateRegionDB("A")
                Case DBFileEnum.RegionBDB
                    RunDBCreationScript("CTS_RegionB", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_RegionB", "RegionDBObjectsCreationScript.sql")
                    PopulateRegionDB("B")
                Case DBFileEnum.RegionCDB
                    RunDBCreationScript("CTS_RegionC", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_RegionC", "RegionDBObjectsCreationScript.sql")
                    PopulateRegionDB("C")
                Case DBFileEnum.RegionDDB
                    RunDBCreationScript("CTS_RegionD", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_RegionD", "RegionDBObjectsCreationScript.sql")
                    PopulateRegionDB("D")
                Case DBFileEnum.AddressbookDB
                    RunDBCreationScript("CTS_AddressBook", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_AddressBook", "AddressBookDBObjectsCreationScript.sql")
                Case DBFileEnum.GlobalDB
                    RunDBCreationScript("CTS_Global", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_Global", "GlobalDBObjectsCreationScript.sql")
                    PopulateGlobalDB()
                Case DBFileEnum.LocalDB
                    RunDBCreationScript("CTS_Local", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_Local", "LocalDBObjectsCreationScript.sql")
                Case DBFileEnum.MainDB
                    RunDBCreationScript("CTS_Main", DBPathOnServer, "DBCreationScript.sql")
                    RunDBObjectsCreationScript("CTS_Main", "MainDBObjectsCreationScript.sql")
            End Select
        End Sub

        ''' <summary>
        ''' Deletes all six script files from the assembly folder, whichever databases were actually
        ''' created.
        ''' </summary>
        Public Shared Sub DeleteSQLScripts()
            Dim _ApplicationInformation As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            File.Delete(Path.Combine(_ApplicationInformation.DirectoryName, "DBCreationScript.sql"))
            File.Delete(Path.Combine(_ApplicationInformation.DirectoryName, "RegionDBObjectsCreationScript.sql"))
            File.Delete(Path.Combine(_ApplicationInformation.DirectoryName, "AddressBookDBObjectsCreationScript.sql"))
            File.Delete(Path.Combine(_ApplicationInformation.DirectoryName, "GlobalDBObjectsCreationScript.sql"))
            File.Delete(Path.Combine(_ApplicationInformation.DirectoryName, "LocalDBObjectsCreationScript.sql"))
            File.Delete(Path.Combine(_ApplicationInformation.DirectoryName, "MainDBObjectsCreationScript.sql"))
        End Sub

#End Region

#Region "Private"

        ''' <summary>
        ''' The script text goes through String.Format with {0} as the database name and {1} as
        ''' DBPathOnServer, so any literal braces in it must be doubled. It runs against master
        ''' because the target database does not exist yet.
        ''' </summary>
        Private Shared Sub RunDBCreationScript(ByVal DBName As String, ByVal DBPathOnServer As String, ByVal FileName As String)
            Dim _ApplicationInformation As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            Dim _Script As String = String.Format(File.ReadAllText(Path.Combine(_ApplicationInformation.DirectoryName, FileName)), DBName, DBPathOnServer)

            RunScript("Master", _Script)
        End Sub

        Private Shared Sub RunDBObjectsCreationScript(ByVal DBName As String, ByVal FileName As String)
            Dim _ApplicationInformation As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            Dim _Script As String = File.ReadAllText(Path.Combine(_ApplicationInformation.DirectoryName, FileName))

            RunScript(DBName, _Script)
        End Sub

        ''' <summary>
        ''' With Windows authentication the result is, for example, Data
        ''' Source=&lt;Location&gt;;Initial Catalog=CTS_Main;Integrated Security=SSPI; while SQL
        ''' Server authentication puts the User Id and Password pair from the settings into the
        ''' third slot instead.
        ''' </summary>
        Private Shared Function BuildConnectionString(ByVal DBName As String) As String
            Dim _ConnectionString As String = _SQLConnectionString
            Dim _DBConnectionInformation As DBConnectionInformation = DBSettingsService.GetDBConnectionInformation()

            Select Case _DBConnectionInformation.AuthenticationMode
                Case AuthenticationEnum.Windows
                    _ConnectionString = String.Format(_ConnectionString, _DBConnectionInformation.Location, DBName, _IntegratedSecurity)

                Case AuthenticationEnum.SQLServer
                    _ConnectionString = String.Format(_ConnectionString, _DBConnectionInformation.Location, DBName, String.Format(_SQLSecurity, _DBConnectionInformation.UserName, _DBConnectionInformation.Password))
            End Select

            Return _ConnectionString
        End Function

        ''' <summary>
        ''' Scripts use $ as the batch separator: "A$B$" splits into the commands "A" and "B", with
        ''' empty pieces dropped, and each runs in order on one open connection. CommandTimeout 0
        ''' removes the time limit for long creation steps.
        ''' </summary>
        Private Shared Sub RunScript(ByVal DBName As String, ByVal Script As String)
            Dim _Commands As String() = Script.Split(New String() {"$"}, StringSplitOptions.RemoveEmptyEntries)
            Dim Connection As New SqlConnection(BuildConnectionString(DBName))

            Connection.Open()

            Dim Cmd As New SqlCommand
            Cmd.CommandType = CommandType.Text
            Cmd.Connection = Connection
            Cmd.CommandTimeout = 0

            For Each Command As String In _Commands
                Cmd.CommandText = Command
                Cmd.ExecuteNonQuery()
            Next

            Connection.Close()
        End Sub

        ''' <summary>
        ''' The region code picks the source file; for example, "A" reads Data\RegionA.dat. Each
        ''' table is copied from it under the same name, and indexes are rebuilt once after all
        ''' seven tables are loaded.
        ''' </summary>
        Private Shared Sub PopulateRegionDB(ByVal RegionCode As String)
            Dim _ApplicationInformation As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            Dim _RegionDBPath As String = Path.Combine(_ApplicationInformation.DirectoryName, String.Format("Data\Region{0}.dat", RegionCode))

            BulkInsertRecords(_RegionDBPath, RegionCode, "Cities")
            BulkInsertRecords(_RegionDBPath, RegionCode, "Entities")
            BulkInsertRecords(_RegionDBPath, RegionCode, "EntitiesLocations")
            BulkInsertRecords(_RegionDBPath, RegionCode, "PostCodes")
            BulkInsertRecords(_RegionDBPath, RegionCode, "ServiceArea")
            BulkInsertRecords(_RegionDBPath, RegionCode, "ServiceAreaDetails")
            BulkInsertRecords(_RegionDBPath, RegionCode, "States")

            RebuildIndexes(RegionCode)
        End Sub

        ''' <summary>
        ''' Both tables are read completely into memory, and the VistaDB file is closed before the
        ''' server tables are truncated and refilled. One SqlBulkCopy on the DBGlobal connection is
        ''' reused by switching its destination table, and the cast requires that connection to be a
        ''' SqlConnection.
        ''' </summary>
        Private Shared Sub PopulateGlobalDB()
            Dim _Currencies As New DataTable
            Dim _Countries As New DataTable
            Dim _ApplicationInformation As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            Dim _DBPathOnClient As String = Path.Combine(_ApplicationInformation.DirectoryName, "Data\Global.dat")

            Using Data As New VistaDBHelper(_DBPathOnClient)
                _Currencies = Data.ExecuteCommand("SELECT * FROM Currencies")
                _Countries = Data.ExecuteCommand("SELECT * FROM Countries")
            End Using

            Using DB As New DBGlobal(False)
                DB.DB.ExecuteNonQuery("TRUNCATE TABLE Currencies")
                DB.DB.ExecuteNonQuery("TRUNCATE TABLE Countries")
                Dim _BulkCopy As New SqlBulkCopy(CType(DB.DB.Connection, SqlConnection))

                _BulkCopy.DestinationTableName = "Currencies"
                _BulkCopy.WriteToServer(_Currencies)

                _BulkCopy.DestinationTableName = "Countries"
                _BulkCopy.WriteToServer(_Countries)

                DB.DB.ExecuteNonQuery("EXEC RebuildIndexes")
            End Using
        End Sub

        ''' <summary>
        ''' Streams one table: a reader over the VistaDB table feeds SqlBulkCopy, which opens its
        ''' own connection from the region connection string and holds a table lock. With no column
        ''' mappings, columns are matched by position, so the source and target tables need the same
        ''' column order. The server table is truncated before the copy starts, so if the copy fails
        ''' the table stays emptied.
        ''' </summary>
        Private Shared Sub BulkInsertRecords(ByVal VistaDBFilePath As String, ByVal RegionCode As String, ByVal TableName As String)
            Dim ErrorMessage As String = "Error while bulk insert for table " & TableName & " under region " & RegionCode

            Try
                Using _VistaDbHelper As New VistaDBHelper(VistaDBFilePath)
                    Using _RegionDBHelper As New DBRegion(RegionCode, False)

                        Dim dr As IDataReader = _VistaDbHelper.ExecuteReader(String.Format("SELECT * FROM {0}", TableName))

                        ' Truncates table in server
                        _RegionDBHelper.DB.ExecuteNonQuery(String.Format("TRUNCATE TABLE {0}", TableName))

                        Using objbc As New SqlBulkCopy(_RegionDBHelper.DB.Connection.ConnectionString, SqlBulkCopyOptions.TableLock)
                            objbc.BulkCopyTimeout = 0
                            objbc.DestinationTableName = TableName
                            objbc.WriteToServer(dr)
                        End Using
                        dr.Close()
                        dr.Dispose()
                    End Using
                    _VistaDbHelper.Connection.Close()
                    _VistaDbHelper.Connection.Dispose()
                End Using
            Catch ex As Exception
                ' Wraps any failure with the table and region, the original message, stack trace
                ' and inner message; the new exception's inner exception is the original's own
                ' inner exception.
                Throw New Exception(ErrorMessage & vbCrLf & ex.Message & vbCrLf & ex.StackTrace & vbCrLf & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""), ex.InnerException)
            End Try
        End Sub

        ''' <summary>
        ''' Runs the region database's RebuildIndexes procedure with no timeout; failures are
        ''' wrapped in the same way as in BulkInsertRecords.
        ''' </summary>
        Private Shared Sub RebuildIndexes(ByVal RegionCode As String)
            Dim ErrorMessage As String = "Error while rebuild indexes for region " & RegionCode

            Try
                Using _DBRegion As DBRegion = New DBRegion(RegionCode, False)
                    Dim objCmd As New SqlCommand("EXEC RebuildIndexes", _DBRegion.DB.Connection)
                    objCmd.CommandTimeout = 0
                    objCmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New Exception(ErrorMessage & vbCrLf & ex.Message & vbCrLf & ex.StackTrace & vbCrLf & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""), ex.InnerException)
            End Try
        End Sub

#End Region

    End Class
End Namespace
