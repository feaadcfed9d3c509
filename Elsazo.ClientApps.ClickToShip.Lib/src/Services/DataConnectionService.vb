' Rebuilds database indexes for one of the four region databases. On VistaDB it runs the
' statements in an Indexes.sql file kept in the configured database location, either as one script
' or one statement at a time with progress reports. On SQL Server it calls a stored procedure
' instead. DeleteIndexesFile removes that same file, so applying the indexes has to happen before
' it is called. A private helper runs a given script file as a single command over its own VistaDB
' connection.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports VistaDB.Provider
Imports System.IO

Namespace Services
    Public Class DataConnectionService

        ''' <summary>
        ''' Run the [Indexes].sql file for a specific REGION file.  This DB connection should already be open.
        ''' </summary>
        Public Shared Sub RunIndexFileForRegionFile(DBFile As DBFileEnum, Optional ProgressHandler As IProgress(Of Int32) = Nothing)
            Dim strDBRegion As String = String.Empty

            ' Maps the region enum to the single letter DBRegion takes, and only these four values
            ' are handled.
            Select Case DBFile
                Case DBFileEnum.RegionADB
                    strDBRegion = "A"
                Case DBFileEnum.RegionBDB
                    strDBRegion = "B"
                Case DBFileEnum.RegionCDB
                    strDBRegion = "C"
                Case DBFileEnum.RegionDDB
                    strDBRegion = "D"
            End Select

            ' The Exit Sub lines below leave through this Using, so the region connection is still
            ' disposed.
            Using db As New DBRegion(strDBRegion, False)

                Select Case DBSettingsService.GetDBConnectionInformation.CurrentEngine
                    Case DBProvider.VistaDB
                        'this is for VistaDB

                        If Not File.Exists(IO.Path.Combine(DBSettingsService.GetDBConnectionInformation.Location, "Indexes.sql")) Then Exit Sub

                        Dim strFile As String = File.ReadAllText(IO.Path.Combine(DBSettingsService.GetDBConnectionInformation.Location, "Indexes.sql"))

                        ' A file that is empty or holds only a lone semicolon has no statement to
                        ' run.
                        If String.IsNullOrEmpty(strFile) OrElse strFile = ";" Then Exit Sub

                        'need to split into separate statements

                        If ProgressHandler Is Nothing Then
                            ' Without a progress handler the whole script goes to the engine as
                            ' one command.
                            db.DB.ExecuteNonQuery(strFile)
                        Else
                            ' Empty pieces, such as the one after a final semicolon, are dropped
                            ' so they don't run as blank commands.
                            Dim command As String() = strFile.Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries)

                            Dim pdone As Integer = 0
                            For Each s As String In command


                                ' Progress is reported before each statement, so it stays below
                                ' 100 in this branch. With 3 statements it reports 0, 33 and 67
                                ' (66.67 rounded).
                                ProgressHandler.Report(CInt(Math.Round(pdone * 100 / command.Count, 0)))

                                db.DB.ExecuteNonQuery(s)
                                pdone += 1


                            Next

                        End If

                    Case DBProvider.SQLServer

                        ' SQL Server ignores the file and uses a stored procedure, reporting
                        ' completion once afterwards.
                        db.DB.ExecuteNonQuery("EXEC RebuildIndexes")
                        If ProgressHandler IsNot Nothing Then ProgressHandler.Report(100)

                End Select

            End Using
        End Sub

        Public Shared Sub DeleteIndexesFile()
            'contains lenght updates

            File.Delete(IO.Path.Combine(DBSettingsService.GetDBConnectionInformation.Location, "Indexes.sql"))
        End Sub

        ''' <summary>
        ''' Runs the whole file as one command over its own connection, built from the given
        ''' connection string and closed here.
        ''' </summary>
        Private Shared Sub RunIndexesFile(IndexesFilePath As String, ConnectionString As String)

            Dim FileContents As String = File.ReadAllText(IndexesFilePath)

            If String.IsNullOrEmpty(FileContents) OrElse FileContents = ";" Then Exit Sub

            Using DB As New VistaDBConnection(ConnectionString)
                DB.Open()

                Dim vCmd As VistaDBCommand = DB.CreateCommand

                vCmd.CommandText = FileContents

                vCmd.ExecuteNonQuery()

                DB.Close()
            End Using
        End Sub


    End Class
End Namespace
