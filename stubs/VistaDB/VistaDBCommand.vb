' Stand-in for VistaDB's VistaDBCommand: runs the command text on SQLite after TSqlForms rewrites it.

Namespace VistaDB.Provider

    Public Class VistaDBCommand
        Inherits DbCommand

        Private _Connection As VistaDBConnection
        Private _Transaction As DbTransaction
        Private ReadOnly _Parameters As New VistaDBParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(CommandText As String)
            Me.CommandText = CommandText
        End Sub

        Public Sub New(CommandText As String, Connection As VistaDBConnection)
            Me.CommandText = CommandText
            _Connection = Connection
        End Sub

        Public Overrides Property CommandText As String = String.Empty
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As VistaDBConnection
            Get
                Return _Connection
            End Get
            Set(value As VistaDBConnection)
                _Connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _Connection
            End Get
            Set(value As DbConnection)
                _Connection = DirectCast(value, VistaDBConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _Transaction
            End Get
            Set(value As DbTransaction)
                _Transaction = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As VistaDBParameterCollection
            Get
                Return _Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _Parameters
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New VistaDBParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim Sql As String = TSqlForms.Rewrite(CommandText, Me)
            If Sql Is Nothing Then Return 0
            Using Command As SqliteCommand = CreateSqliteCommand(Sql)
                Return Command.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Dim Sql As String = TSqlForms.Rewrite(CommandText, Me)
            If Sql Is Nothing Then Return Nothing
            Using Command As SqliteCommand = CreateSqliteCommand(Sql)
                Return Command.ExecuteScalar()
            End Using
        End Function

        ''' <summary>
        ''' A statement that the rewrite carried out itself (a column change, say) gives an empty
        ''' result.
        ''' </summary>
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim Sql As String = TSqlForms.Rewrite(CommandText, Me)
            Return CreateSqliteCommand(If(Sql, "SELECT NULL WHERE 0")).ExecuteReader(behavior)
        End Function

        ''' <summary>
        ''' A SQLite command on the same connection and transaction, with this command's
        ''' parameters. A write outside a transaction while another connection of this thread
        ''' writes to the file runs in that one's transaction, as does the work of a transaction
        ''' that joined it.
        ''' </summary>
        Friend Function CreateSqliteCommand(Sql As String) As SqliteCommand
            If _Connection Is Nothing OrElse _Connection.Inner Is Nothing Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            Dim Transaction As SqliteTransaction = Nothing
            If _Transaction IsNot Nothing Then
                Transaction = DirectCast(_Transaction, VistaDBTransaction).Join(Sql)
            ElseIf Not Regex.IsMatch(Sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then
                Transaction = VistaDBTransaction.OtherWriter(_Connection)
            End If
            Dim Command As SqliteCommand = If(Transaction Is Nothing, _Connection.Inner, Transaction.Connection).CreateCommand()
            Command.CommandText = Sql
            ' SQLite waits no time at all for another connection's lock at a timeout of 0; there it keeps the connection's 30 s.
            If CommandTimeout > 0 Then Command.CommandTimeout = CommandTimeout
            Command.Transaction = Transaction
            For Each Parameter As DbParameter In _Parameters
                Command.Parameters.Add(New SqliteParameter(Parameter.ParameterName, If(Parameter.Value, DBNull.Value)))
            Next
            Return Command
        End Function

    End Class

End Namespace
