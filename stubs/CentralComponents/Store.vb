' Stand-in for the central systems' databases behind the COM components: SQLite files, each made from its seed script on first use.

Namespace Global.CentralComponents

    ''' <summary>
    ''' A central database is the file {Database}.db in the folder Server (relative to the hosting
    ''' program's folder unless rooted), made from the embedded {Database}.sql the first time it is
    ''' opened. Queries come back as disconnected recordsets.
    ''' </summary>
    Friend Module Store

        Private ReadOnly Creating As New Object

        ''' <summary>
        ''' The database that a section of the settings names ({Section}/Server, {Section}/Database).
        ''' </summary>
        Friend Function Connect(Section As String) As SqliteConnection
            Dim Config As New Settings.External
            Config.Init(Section)
            Return Connect(Config.GetValue(Section & "/Server"), Config.GetValue(Section & "/Database"))
        End Function

        Friend Function Connect(Server As String, Database As String) As SqliteConnection
            Dim FileName = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Server, Database & ".db")
            SyncLock Creating
                ' An empty file, as a seed that never committed left it, holds no tables.
                If Not IO.File.Exists(FileName) OrElse New IO.FileInfo(FileName).Length = 0 Then Create(FileName, Database)
            End SyncLock
            ' A COM component's connections stay out of the caller's ambient transaction.
            Dim Connection As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = FileName, .DefaultTimeout = 30, .Enlist = False}.ConnectionString)
            Connection.Open()
            Return Connection
        End Function

        ''' <summary>
        ''' Builds the file beside its final name and moves it there (in place of an empty one) once the
        ''' seed has run, so a failed seed leaves no half-made database. The seed stays out of the
        ''' caller's ambient transaction too: one that never ends would keep its tables from the file.
        ''' </summary>
        Private Sub Create(FileName As String, Database As String)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FileName))
            Dim NewFile = FileName & ".new"
            If IO.File.Exists(NewFile) Then IO.File.Delete(NewFile)
            Using Seed = GetType(Store).Assembly.GetManifestResourceStream(Database & ".sql")
                If Seed Is Nothing Then Throw New IO.FileNotFoundException("No central database is named " & Database)
                Using Reader As New IO.StreamReader(Seed), Connection As New SqliteConnection("Data Source=" & NewFile & ";Enlist=False")
                    Connection.Open()
                    Execute(Connection, Reader.ReadToEnd())
                End Using
            End Using
            IO.File.Delete(FileName)
            IO.File.Move(NewFile, FileName)
        End Sub

        ''' <summary>
        ''' The rows as a recordset on its first row; the values take the places @p0, @p1, ... in SQL.
        ''' </summary>
        Friend Function Query(Connection As SqliteConnection, SQL As String, ParamArray Values() As Object) As ADODB.Recordset
            Dim Result As New ADODB.Recordset
            Using Command = NewCommand(Connection, SQL, Values), Reader = Command.ExecuteReader()
                For Index = 0 To Reader.FieldCount - 1
                    Result.Fields.Append(Reader.GetName(Index))
                Next
                While Reader.Read()
                    Result.AddNew()
                    For Index = 0 To Reader.FieldCount - 1
                        Result.Fields(Index).Value = Reader.GetValue(Index)
                    Next
                End While
            End Using
            Result.MoveFirst()
            Return Result
        End Function

        Friend Function Execute(Connection As SqliteConnection, SQL As String, ParamArray Values() As Object) As Integer
            Using Command = NewCommand(Connection, SQL, Values)
                Return Command.ExecuteNonQuery()
            End Using
        End Function

        Friend Function Scalar(Connection As SqliteConnection, SQL As String, ParamArray Values() As Object) As Object
            Using Command = NewCommand(Connection, SQL, Values)
                Return Command.ExecuteScalar()
            End Using
        End Function

        Private Function NewCommand(Connection As SqliteConnection, SQL As String, Values() As Object) As SqliteCommand
            Dim Command = Connection.CreateCommand()
            Command.CommandText = SQL
            For Index = 0 To Values.Length - 1
                Command.Parameters.AddWithValue("@p" & Index, If(Values(Index), DBNull.Value))
            Next
            Return Command
        End Function

    End Module

End Namespace
