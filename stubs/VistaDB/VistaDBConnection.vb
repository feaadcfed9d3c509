' Stand-in for VistaDB's VistaDBConnection: opens the database file with SQLite (Mono.Data.Sqlite); passwords are accepted and not applied, as SQLite here has no encryption.

Namespace VistaDB.Provider

    Public Class VistaDBConnection
        Inherits DbConnection

        Private _ConnectionString As String = String.Empty
        Private _Inner As SqliteConnection = Nothing
        Private _FilePath As String = Nothing

        Public Sub New()
        End Sub

        Public Sub New(ConnectionString As String)
            _ConnectionString = ConnectionString
        End Sub

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                Return _Inner
            End Get
        End Property

        ''' <summary>
        ''' The full path of the open database file.
        ''' </summary>
        Friend ReadOnly Property FilePath As String
            Get
                Return _FilePath
            End Get
        End Property

        Public Overrides Property ConnectionString As String
            Get
                Return _ConnectionString
            End Get
            Set(value As String)
                _ConnectionString = If(value, String.Empty)
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Path.GetFileNameWithoutExtension(DataSource)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return New VistaDBConnectionStringBuilder(_ConnectionString).DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return If(_Inner Is Nothing, String.Empty, _Inner.ServerVersion)
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_Inner Is Nothing, ConnectionState.Closed, _Inner.State)
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException("A connection opens one database file.")
        End Sub

        ''' <summary>
        ''' The file must exist: a missing database is an error, never a new empty file.
        ''' </summary>
        Public Overrides Sub Open()
            Dim Builder As New VistaDBConnectionStringBuilder(_ConnectionString)
            Dim FileName As String = LocalFileName(Builder.DataSource)
            If Not File.Exists(FileName) Then
                Throw New VistaDBException(1, "Database file not found: " & FileName)
            End If
            Dim SqliteBuilder As New SqliteConnectionStringBuilder()
            SqliteBuilder.DataSource = FileName
            SqliteBuilder.Pooling = False
            Dim ConnectionText As String = SqliteBuilder.ConnectionString
            If Builder.OpenMode = VistaDBDatabaseOpenMode.NonexclusiveReadOnly Then ConnectionText &= ";Read Only=True"
            _Inner = New SqliteConnection(ConnectionText)
            _FilePath = Path.GetFullPath(FileName)
            Try
                _Inner.Open()
                ' A file that is not a database fails here rather than at the first command.
                Using Check As SqliteCommand = _Inner.CreateCommand()
                    Check.CommandText = "SELECT COUNT(*) FROM sqlite_master"
                    Check.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                _Inner.Dispose()
                _Inner = Nothing
                Throw New VistaDBException(1, "Cannot open database " & FileName & ": " & ex.Message, ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            If _Inner IsNot Nothing Then
                _Inner.Close()
                _Inner.Dispose()
                _Inner = Nothing
            End If
        End Sub

        ''' <summary>
        ''' SQLite knows serializable and read-committed (deferred) transactions; every weaker
        ''' level asked for is given read-committed. The SQLite transaction begins at the first write.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return New VistaDBTransaction(Me, If(isolationLevel = IsolationLevel.Serializable, IsolationLevel.Serializable, IsolationLevel.ReadCommitted))
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New VistaDBCommand(String.Empty, Me)
        End Function

        Public Shadows Function CreateCommand() As VistaDBCommand
            Return New VistaDBCommand(String.Empty, Me)
        End Function

        ''' <summary>
        ''' Connections here are not pooled; this releases any that SQLite still keeps.
        ''' </summary>
        Public Shared Sub ClearAllPools()
            SqliteConnection.ClearAllPools()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' The callers build Windows paths (folder\Main.dat); elsewhere the separators are turned
        ''' into the system's own.
        ''' </summary>
        Friend Shared Function LocalFileName(FileName As String) As String
            If Path.DirectorySeparatorChar = "\"c Then Return FileName
            Return FileName.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

    End Class

End Namespace
