' Stand-in for VistaDB's VistaDBTransaction: a SQLite transaction that begins at the connection's first write.

Namespace VistaDB.Provider

    ''' <summary>
    ''' Read-committed: reads before the first write keep no lock, so another connection may write meanwhile
    ''' (WAL is no way out here: Mono.Data.Sqlite sets journal_mode=Delete at every open, which waits for other connections).
    ''' VistaDB lets a second connection of a thread write while the first one's transaction is open; SQLite locks
    ''' the whole file, so there the second one's work joins the first one's transaction as a savepoint.
    ''' </summary>
    Friend Class VistaDBTransaction
        Inherits DbTransaction

        ''' <summary>
        ''' Per thread, the transaction holding each database file's write lock.
        ''' </summary>
        <ThreadStatic> Private Shared _Writers As Dictionary(Of String, VistaDBTransaction)

        Private ReadOnly _Connection As VistaDBConnection
        Private ReadOnly _IsolationLevel As IsolationLevel
        Private _Inner As SqliteTransaction = Nothing
        Private _Outer As VistaDBTransaction = Nothing
        Private _Savepoint As String = Nothing
        Private _Done As Boolean = False

        Friend Sub New(Connection As VistaDBConnection, IsolationLevel As IsolationLevel)
            _Connection = Connection
            _IsolationLevel = IsolationLevel
            ' A serializable transaction holds its lock from the start.
            If IsolationLevel = IsolationLevel.Serializable Then Begin()
        End Sub

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return _IsolationLevel
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return If(_Done, Nothing, _Connection)
            End Get
        End Property

        ''' <summary>
        ''' Committed, rolled back, or left open on a connection since closed (SQLite undid that work).
        ''' </summary>
        Private ReadOnly Property Ended As Boolean
            Get
                Return _Done OrElse _Connection.Inner Is Nothing
            End Get
        End Property

        ''' <summary>
        ''' The open transaction of this thread that writes to the file through another connection, if any.
        ''' </summary>
        Friend Shared Function OtherWriter(Connection As VistaDBConnection) As SqliteTransaction
            Dim Found As VistaDBTransaction = Nothing
            If _Writers Is Nothing OrElse Not _Writers.TryGetValue(Connection.FilePath, Found) Then Return Nothing
            If Found.Ended OrElse Found._Connection Is Connection Then Return Nothing
            Return Found._Inner
        End Function

        ''' <summary>
        ''' Begins the SQLite transaction, or a savepoint in the one another connection of this thread
        ''' holds on the file.
        ''' </summary>
        Private Sub Begin()
            Dim Found As VistaDBTransaction = Nothing
            If _Writers IsNot Nothing AndAlso _Writers.TryGetValue(_Connection.FilePath, Found) AndAlso Not Found.Ended AndAlso Found._Connection IsNot _Connection Then
                _Outer = Found
                _Savepoint = "VistaDB" & Guid.NewGuid.ToString("N")
                _Outer.Execute("SAVEPOINT " & _Savepoint)
                _Inner = _Outer._Inner
            Else
                _Inner = _Connection.Inner.BeginTransaction(_IsolationLevel)
                If _Writers Is Nothing Then _Writers = New Dictionary(Of String, VistaDBTransaction)
                _Writers(_Connection.FilePath) = Me
            End If
        End Sub

        Private Sub Execute(Sql As String)
            Using Command As SqliteCommand = _Inner.Connection.CreateCommand()
                Command.Transaction = _Inner
                Command.CommandText = Sql
                Command.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' The SQLite transaction a statement runs in: Nothing for a read before the first write
        ''' (or once this transaction has ended); a write begins it.
        ''' </summary>
        Friend Function Join(Sql As String) As SqliteTransaction
            If _Done Then Return Nothing
            If _Inner Is Nothing AndAlso Not Regex.IsMatch(Sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then Begin()
            Return _Inner
        End Function

        Private Sub Finish()
            _Done = True
            Dim Found As VistaDBTransaction = Nothing
            If _Writers IsNot Nothing AndAlso _Writers.TryGetValue(_Connection.FilePath, Found) AndAlso Found Is Me Then _Writers.Remove(_Connection.FilePath)
        End Sub

        Public Overrides Sub Commit()
            If _Outer IsNot Nothing Then
                If Not _Done Then _Outer.Execute("RELEASE SAVEPOINT " & _Savepoint)
            ElseIf _Inner IsNot Nothing Then
                _Inner.Commit()
            End If
            Finish()
        End Sub

        Public Overrides Sub Rollback()
            If _Outer IsNot Nothing Then
                If Not _Done Then _Outer.Execute("ROLLBACK TO SAVEPOINT " & _Savepoint & "; RELEASE SAVEPOINT " & _Savepoint)
            ElseIf _Inner IsNot Nothing Then
                _Inner.Rollback()
            End If
            Finish()
        End Sub

        ''' <summary>
        ''' Ending without a commit undoes the work: the whole transaction, or a joined one's savepoint.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                If _Outer IsNot Nothing Then
                    If Not _Done AndAlso Not _Outer._Done Then Rollback()
                ElseIf _Inner IsNot Nothing Then
                    _Inner.Dispose()
                End If
            End If
            Finish()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
