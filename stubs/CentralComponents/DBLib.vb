' Stand-in for the COM database library DBLib: External (a database named by server and name) and Main (the central AlbeRel database).

Namespace Global.DBLib

    ''' <summary>
    ''' Runs the caller's SQL on the database Init names. SQL Server's table hint WITH (NOLOCK), which
    ''' SQLite lacks, is taken out; SQLite's readers never wait on writers' row locks anyway.
    ''' </summary>
    <ProgId("DBLib.External")>
    Public Class External

        Private _Server As String
        Private _Database As String

        Public Sub Init(Server As String, Database As String)
            _Server = Server
            _Database = Database
        End Sub

        ''' <summary>
        ''' The rows of a SELECT as a disconnected recordset; CursorLocation and Locked are ADO's
        ''' cursor choices, the same for such a set.
        ''' </summary>
        Public Function GetRS(SQL As String, Optional CursorLocation As Integer = 0, Optional Locked As Boolean = True) As ADODB.Recordset
            Using Connection = Open()
                Return Store.Query(Connection, WithoutTableHints(SQL))
            End Using
        End Function

        ''' <summary>
        ''' Runs an INSERT, UPDATE or DELETE; the count of rows it touched.
        ''' </summary>
        Public Function ExecuteSQL(SQL As String) As Integer
            Using Connection = Open()
                Return Store.Execute(Connection, WithoutTableHints(SQL))
            End Using
        End Function

        Protected Overridable Function Open() As SqliteConnection
            If _Database Is Nothing Then Throw New InvalidOperationException("Init names the database first.")
            Return Store.Connect(_Server, _Database)
        End Function

        Private Shared Function WithoutTableHints(SQL As String) As String
            Return Regex.Replace(SQL, "\s+WITH\s*\(\s*NOLOCK\s*\)", String.Empty, RegexOptions.IgnoreCase)
        End Function

    End Class

    ''' <summary>
    ''' The same on the central AlbeRel database (entities, customers, addresses, products, waybills),
    ''' which the settings name; no Init.
    ''' </summary>
    <ProgId("DBLib.Main")>
    Public Class Main
        Inherits External

        Protected Overrides Function Open() As SqliteConnection
            Return Store.Connect("AlbeRel")
        End Function

    End Class

End Namespace
