' Stand-in for VistaDB's VistaDBTransaction: a SQLite transaction that begins at the connection's first write.

Namespace VistaDB.Provider

    ''' <summary>
    ''' Read-committed: reads before the first write keep no lock, so another connection may write meanwhile
    ''' (WAL is no way out here: Mono.Data.Sqlite sets journal_mode=Delete at every open, which waits for other connections).
    ''' </summary>
    Friend Class VistaDBTransaction
        Inherits DbTransaction

        Private ReadOnly _Connection As VistaDBConnection
        Private ReadOnly _IsolationLevel As IsolationLevel
        Private _Inner As SqliteTransaction = Nothing
        Private _Done As Boolean = False

        Friend Sub New(Connection As VistaDBConnection, IsolationLevel As IsolationLevel)
            _Connection = Connection
            _IsolationLevel = IsolationLevel
            ' A serializable transaction holds its lock from the start.
            If IsolationLevel = IsolationLevel.Serializable Then _Inner = Connection.Inner.BeginTransaction(IsolationLevel)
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
        ''' The SQLite transaction a statement runs in: Nothing for a read before the first write
        ''' (or once this transaction has ended); a write begins it.
        ''' </summary>
        Friend Function Join(Sql As String) As SqliteTransaction
            If _Done Then Return Nothing
            If _Inner Is Nothing AndAlso Not Regex.IsMatch(Sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then
                _Inner = _Connection.Inner.BeginTransaction(_IsolationLevel)
            End If
            Return _Inner
        End Function

        Public Overrides Sub Commit()
            If _Inner IsNot Nothing Then _Inner.Commit()
            _Done = True
        End Sub

        Public Overrides Sub Rollback()
            If _Inner IsNot Nothing Then _Inner.Rollback()
            _Done = True
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _Inner IsNot Nothing Then _Inner.Dispose()
            _Done = True
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
