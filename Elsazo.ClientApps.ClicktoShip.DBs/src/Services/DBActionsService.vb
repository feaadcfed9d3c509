' Maintains the local VistaDB database files: pack and repair, decryption, packing with encryption
' or after a format check, and cleanup of side files. Most methods locate the file in the Data
' folder beside the running assembly, while FixDatabase uses the location from DBSettingsService.
' Side files are the database path plus a suffix. Whether one exists decides if an operation runs,
' and when an operation throws, it decides which copy is restored before the error is rethrown.
Imports System.IO
Imports System.Reflection
Imports Elsazo.ClientApps.ClicktoShip.DBs.BusinessEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Diagnostic
Imports VistaDB.Provider

Namespace Services
    Public Class DBActionsService

        ''' <summary>
        ''' DeleteBackupFiles removes files with the first two suffixes; .bak copies made by
        ''' BackupDatabase or by a restore are left alone.
        ''' </summary>
        Private Shared _EncryptedBackupExtension = ".enc.bak"
        Private Shared _VistaDBBackupExtension = ".backupCopy"
        Private Shared _BackupExtension = ".bak"

        Public Shared Sub FixDatabase(ByVal DBFile As DBFileEnum)

            ' Pools are cleared so no pooled connection keeps the file open during the pack and
            ' repair.
            Dim _DDA As IVistaDBDDA = VistaDBEngine.Connections.OpenDDA()
            VistaDBConnection.ClearAllPools()
            _DDA.PackDatabase(Path.Combine(DBSettingsService.GetDBConnectionInformation().Location, DBConnectionStringHelper.GetDBName(DBFile)), DBPassword.Password, True, Nothing)
            _DDA.RepairDatabase(Path.Combine(DBSettingsService.GetDBConnectionInformation().Location, DBConnectionStringHelper.GetDBName(DBFile)), DBPassword.Password, Nothing)
        End Sub

        ''' <summary>
        ''' Returns True after decrypting in place and False for a missing file; when a .enc.bak
        ''' file already exists no Return is reached, so the Boolean default False comes back.
        ''' </summary>
        Public Shared Function DecryptDecompressDatabase(ByVal DBFile As DBFileEnum) As Boolean
            Dim _ApplicationInformation As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            Dim _FolderPath As String = Path.Combine(_ApplicationInformation.DirectoryName, "Data\{0}")
            ' Path.Combine with one element returns it unchanged, so the path is the Data\{0}
            ' template filled with the database name.
            Dim _DBPath As String = Path.Combine({String.Format(_FolderPath, DBConnectionStringHelper.GetDBName(DBFile, DBProvider.VistaDB))})
            Try
                If (File.Exists(_DBPath)) Then
                    If Not File.Exists(_DBPath & _EncryptedBackupExtension) Then
                        EncryptionHelper.DecryptFile(_DBPath, DBPassword.Password)
                        Return True
                    End If
                Else
                    Return False
                End If
            Catch ex As Exception
                ' The .enc.bak copy replaces the database, the replaced file is kept with the .bak
                ' suffix, and the error is rethrown.
                If File.Exists(_DBPath & _EncryptedBackupExtension) Then
                    File.Replace(_DBPath & _EncryptedBackupExtension, _DBPath, _DBPath & _BackupExtension)
                    File.Delete(_DBPath & _EncryptedBackupExtension)
                End If
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Returns True after a pack. It returns False for a missing file or when the format check
        ''' stops an upgrade, and by default when a .backupCopy file already exists.
        ''' </summary>
        Public Shared Function EncryptDatabase(ByVal DBFile As DBFileEnum, Optional ByVal IsUpgrade As Boolean = False, Optional ByVal ProgressHandler As OperationCallbackDelegate = Nothing) As Boolean
            Dim _ApplicationInformation As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            Dim _FolderPath As String = Path.Combine(_ApplicationInformation.DirectoryName, "Data\{0}")
            Dim _DBPath As String = Path.Combine({String.Format(_FolderPath, DBConnectionStringHelper.GetDBName(DBFile, DBProvider.VistaDB))})
            Try
                Dim _DDA As IVistaDBDDA = VistaDBEngine.Connections.OpenDDA()
                If File.Exists(_DBPath) Then
                    If Not File.Exists(_DBPath & _VistaDBBackupExtension) Then
                        If IsUpgrade Then
                            ' Upgrades pack only when CheckForOlderVistaDBVersion returns False,
                            ' and only after taking a .bak copy.
                            If Not CheckForOlderVistaDBVersion(_DBPath, _DDA) Then
                                BackupDatabase(_DBPath)
                                _DDA.PackDatabase(_DBPath, DBPassword.Password, True, ProgressHandler)
                                Return True
                            Else
                                Return False
                            End If
                        Else
                            _DDA.PackDatabase(_DBPath, Nothing, DBPassword.Password, 0, 0, False, True, ProgressHandler)
                            Return True
                        End If
                    End If
                Else
                    Return False
                End If
            Catch ex As Exception
                ' A leftover .backupCopy is moved back over the database before the error is
                ' rethrown.
                If File.Exists(_DBPath & _VistaDBBackupExtension) Then
                    File.Replace(_DBPath & _VistaDBBackupExtension, _DBPath, Nothing)
                    File.Delete(_DBPath & _VistaDBBackupExtension)
                End If
                Throw
            End Try
        End Function

        Public Shared Sub DeleteBackupFiles()
            Dim _AssemblyInfo As FileInfo = New FileInfo(Assembly.GetExecutingAssembly().Location)
            Dim _AssemblyFolderPath As String = Path.Combine(_AssemblyInfo.DirectoryName, "Data")
            If Directory.Exists(_AssemblyFolderPath) Then
                ' Each delete has its own Try so one locked file does not stop the rest.
                For Each FilePath As String In Directory.GetFiles(_AssemblyFolderPath, "*" & _EncryptedBackupExtension)
                    Try
                        File.Delete(FilePath)
                    Catch ex As Exception
                    End Try
                Next
                For Each FilePath As String In Directory.GetFiles(_AssemblyFolderPath, "*" & _VistaDBBackupExtension)
                    Try
                        File.Delete(FilePath)
                    Catch ex As Exception
                    End Try
                Next
            End If
        End Sub


        ''' <summary>
        ''' Overwrites any existing .bak copy; returns True or lets the copy's exception reach the
        ''' caller.
        ''' </summary>
        Public Shared Function BackupDatabase(ByVal DBPath As String) As Boolean
            Try
                File.Copy(DBPath, DBPath & _BackupExtension, True)
                Return True
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Opens the file read-only and shared and returns its current-format flag. VistaDB errors
        ''' containing codes 50 or 148 yield False, which sends EncryptDatabase down its
        ''' backup-and-pack branch; other errors are rethrown.
        ''' </summary>
        Private Shared Function CheckForOlderVistaDBVersion(ByVal DatabasePath As String, ByRef DDA As IVistaDBDDA) As Boolean
            Try
                Using database As IVistaDBDatabase = DDA.OpenDatabase(DatabasePath, VistaDBDatabaseOpenMode.NonexclusiveReadOnly, DBPassword.Password)
                    Return database.IsDatabaseCurrentFormatVersion
                End Using
            Catch ex As VistaDBException
                If ex.Contains(50) OrElse ex.Contains(148) Then
                    Return False
                Else
                    Throw
                End If
            End Try
        End Function

    End Class
End Namespace
