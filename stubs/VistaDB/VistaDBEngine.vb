' Stand-in for VistaDB's VistaDBEngine and its DDA tools: pack (VACUUM), repair and open SQLite files; passwords are accepted and not applied, as SQLite here has no encryption.
Namespace VistaDB.DDA

    Public Interface IVistaDBOperationCallbackStatus
        ''' <summary>Percent done, 0 to 100.</summary>
        ReadOnly Property Progress As Integer
    End Interface

    Public Delegate Sub OperationCallbackDelegate(Status As IVistaDBOperationCallbackStatus)

    Public Interface IVistaDBDatabase
        Inherits IDisposable
        ReadOnly Property IsDatabaseCurrentFormatVersion As Boolean
    End Interface

    ''' <summary>
    ''' Passwords are accepted and not applied: the SQLite files here are not encrypted.
    ''' </summary>
    Public Interface IVistaDBDDA
        Sub PackDatabase(FileName As String, Password As String, Backup As Boolean, Callback As OperationCallbackDelegate)
        Sub PackDatabase(FileName As String, OldPassword As String, NewPassword As String, PageSize As Integer, LocaleId As Integer, CaseSensitive As Boolean, Backup As Boolean, Callback As OperationCallbackDelegate)
        Sub RepairDatabase(FileName As String, Password As String, Callback As OperationCallbackDelegate)
        Function OpenDatabase(FileName As String, Mode As VistaDBDatabaseOpenMode, Password As String) As IVistaDBDatabase
    End Interface

    Friend Class OperationStatus
        Implements IVistaDBOperationCallbackStatus

        Private ReadOnly _Progress As Integer

        Friend Sub New(Progress As Integer)
            _Progress = Progress
        End Sub

        Public ReadOnly Property Progress As Integer Implements IVistaDBOperationCallbackStatus.Progress
            Get
                Return _Progress
            End Get
        End Property

    End Class

    Friend Class OpenedDatabase
        Implements IVistaDBDatabase

        Private ReadOnly _Connection As VistaDBConnection

        Friend Sub New(Connection As VistaDBConnection)
            _Connection = Connection
        End Sub

        ''' <summary>
        ''' A file that opened is a SQLite 3 database, the one format this engine writes.
        ''' </summary>
        Public ReadOnly Property IsDatabaseCurrentFormatVersion As Boolean Implements IVistaDBDatabase.IsDatabaseCurrentFormatVersion
            Get
                ' In this stub the answer is True for any connection that is open, so no file is
                ' ever reported as an older format. VistaDB's engine answers False for a file
                ' written in an older format.
                Return _Connection.State = ConnectionState.Open
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            _Connection.Dispose()
        End Sub

    End Class

    Friend Class SqliteDDA
        Implements IVistaDBDDA

        ''' <summary>
        ''' The copy a pack leaves beside the file when asked for a backup.
        ''' </summary>
        Private Const BackupExtension As String = ".backupCopy"

        ''' <summary>
        ''' Packs the file with VACUUM, after copying it to FileName.backupCopy when Backup is True.
        ''' </summary>
        Public Sub PackDatabase(FileName As String, Password As String, Backup As Boolean, Callback As OperationCallbackDelegate) Implements IVistaDBDDA.PackDatabase
            Dim LocalName As String = VistaDBConnection.LocalFileName(FileName)
            Report(Callback, 0)
            If Backup Then File.Copy(LocalName, LocalName & BackupExtension, True)
            Run(LocalName, "VACUUM")
            Report(Callback, 100)
        End Sub

        ''' <summary>
        ''' This stub ignores OldPassword, PageSize, LocaleId and CaseSensitive and only packs with
        ''' NewPassword, which is itself not applied. VistaDB's engine instead rebuilds the file
        ''' with the given page size, locale and case sensitivity.
        ''' </summary>
        Public Sub PackDatabase(FileName As String, OldPassword As String, NewPassword As String, PageSize As Integer, LocaleId As Integer, CaseSensitive As Boolean, Backup As Boolean, Callback As OperationCallbackDelegate) Implements IVistaDBDDA.PackDatabase
            PackDatabase(FileName, NewPassword, Backup, Callback)
        End Sub

        ''' <summary>
        ''' Checks the file; when the check finds damage the indexes are rebuilt and the file
        ''' packed, and a file still damaged after that is an error.
        ''' </summary>
        Public Sub RepairDatabase(FileName As String, Password As String, Callback As OperationCallbackDelegate) Implements IVistaDBDDA.RepairDatabase
            Dim LocalName As String = VistaDBConnection.LocalFileName(FileName)
            Report(Callback, 0)
            If Not IntegrityOk(LocalName) Then
                Run(LocalName, "REINDEX")
                Run(LocalName, "VACUUM")
                If Not IntegrityOk(LocalName) Then Throw New VistaDBException(1, "The database cannot be repaired: " & FileName)
            End If
            Report(Callback, 100)
        End Sub

        Public Function OpenDatabase(FileName As String, Mode As VistaDBDatabaseOpenMode, Password As String) As IVistaDBDatabase Implements IVistaDBDDA.OpenDatabase
            Dim Connection As New VistaDBConnection(New VistaDBConnectionStringBuilder With {.DataSource = FileName, .OpenMode = Mode, .Password = Password}.ConnectionString)
            Connection.Open()
            Return New OpenedDatabase(Connection)
        End Function

        Private Shared Function IntegrityOk(FileName As String) As Boolean
            Using Connection As VistaDBConnection = OpenFile(FileName)
                Using Command As VistaDBCommand = Connection.CreateCommand()
                    Command.CommandText = "PRAGMA integrity_check"
                    Return String.Equals(CStr(Command.ExecuteScalar()), "ok", StringComparison.OrdinalIgnoreCase)
                End Using
            End Using
        End Function

        Private Shared Sub Run(FileName As String, Sql As String)
            Using Connection As VistaDBConnection = OpenFile(FileName)
                Using Command As VistaDBCommand = Connection.CreateCommand()
                    Command.CommandText = Sql
                    Command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        Private Shared Function OpenFile(FileName As String) As VistaDBConnection
            Dim Connection As New VistaDBConnection(New VistaDBConnectionStringBuilder With {.DataSource = FileName}.ConnectionString)
            Connection.Open()
            Return Connection
        End Function

        Private Shared Sub Report(Callback As OperationCallbackDelegate, Progress As Integer)
            If Callback IsNot Nothing Then Callback(New OperationStatus(Progress))
        End Sub

    End Class

End Namespace

Namespace VistaDB

    Public NotInheritable Class VistaDBEngine

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Connections As New VistaDBEngineConnections

    End Class

    Public NotInheritable Class VistaDBEngineConnections

        Friend Sub New()
        End Sub

        Public Function OpenDDA() As DDA.IVistaDBDDA
            Return New DDA.SqliteDDA()
        End Function

    End Class

End Namespace
