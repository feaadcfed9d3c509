' Stand-in for VistaDB's T-SQL dialect: rewrites the T-SQL forms the project's SQL uses into SQLite.

Namespace VistaDB.Provider

    ''' <summary>
    ''' Only the forms found in the project's own SQL are rewritten; everything else goes to SQLite
    ''' unchanged. Text inside string literals is never touched.
    ''' Statements: IF [NOT] EXISTS (...) BEGIN ... END [ELSE BEGIN ... END] (the condition is run,
    ''' then the chosen body); SET IDENTITY_INSERT (no-op: SQLite takes explicit keys anyway);
    ''' ALTER TABLE t ALTER COLUMN c type [NOT] NULL (the table is rebuilt with the new column
    ''' definition, so a NOT NULL column refuses NULLs as on the server); ALTER VIEW (drop and
    ''' create); DROP INDEX i ON t; INSERT without INTO; UPDATE t SET t.c = ...;
    ''' UPDATE t SET ... FROM t INNER JOIN u ON cond.
    ''' Column definitions in CREATE TABLE / ALTER TABLE: [bracketed] type names, IDENTITY(s,i) keys,
    ''' FOREIGN KEY REFERENCES; text columns compare without case, as the engine's databases do.
    ''' Expressions: [dbo]. prefixes, GETDATE(), SCOPE_IDENTITY() / @@IDENTITY, SELECT [DISTINCT] TOP n,
    ''' WITH (NOLOCK), and + next to a string literal (concatenation).
    ''' </summary>
    Friend Module TSqlForms

        Private Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        Private ReadOnly TextTypes As String() = {"char", "nchar", "varchar", "nvarchar", "text", "ntext"}

        ''' <summary>
        ''' Returns the SQLite text to run, or Nothing when the statement has been carried out here.
        ''' </summary>
        Friend Function Rewrite(Sql As String, Command As VistaDBCommand) As String
            Dim Text As String = MapCode(If(Sql, String.Empty), Function(Code) Regex.Replace(Code, "\[dbo\]\.|\bdbo\.", "", Opts)).Trim()
            Dim Statement As String = Text.TrimEnd(";"c, " "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)
            Dim M As Match

            M = Regex.Match(Statement, "^IF\s*\(?\s*(NOT\s+)?EXISTS\s*\(", Opts)
            If M.Success Then Return RunIf(Statement, M, Command)

            If Regex.IsMatch(Statement, "^SET\s+IDENTITY_INSERT\b", Opts) Then Return Nothing

            M = Regex.Match(Statement, "^ALTER\s+TABLE\s+(\S+)\s+ALTER\s+COLUMN\s+(\[[^\]]+\]|\S+)\s+(.+)$", Opts)
            If M.Success Then
                AlterColumn(Command, Unquote(M.Groups(1).Value), Unquote(M.Groups(2).Value), M.Groups(3).Value)
                Return Nothing
            End If

            M = Regex.Match(Statement, "^ALTER\s+VIEW\s+(\S+)\s+AS\s+(.+)$", Opts)
            If M.Success Then
                Return "DROP VIEW IF EXISTS " & M.Groups(1).Value & "; CREATE VIEW " & M.Groups(1).Value & " AS " & Expressions(M.Groups(2).Value)
            End If

            M = Regex.Match(Statement, "^DROP\s+INDEX\s+(\S+)\s+ON\s+\S+$", Opts)
            If M.Success Then Return "DROP INDEX " & M.Groups(1).Value

            M = Regex.Match(Statement, "^CREATE\s+TABLE\s+([^\(]+?)\s*\((.*)\)$", Opts)
            If M.Success Then
                Dim Items As List(Of String) = SplitTopLevel(M.Groups(2).Value)
                Return "CREATE TABLE " & M.Groups(1).Value & " (" & String.Join(", ", Items.Select(AddressOf ColumnDefinition)) & ")"
            End If

            M = Regex.Match(Statement, "^ALTER\s+TABLE\s+(\S+)\s+ADD\s+(?!CONSTRAINT\b)(.+)$", Opts)
            If M.Success Then
                Return String.Join("; ", SplitTopLevel(M.Groups(2).Value).Select(Function(Item) "ALTER TABLE " & M.Groups(1).Value & " ADD " & ColumnDefinition(Item)))
            End If

            If Regex.IsMatch(Statement, "^INSERT\s+(?!INTO\b)", Opts) Then
                Statement = Regex.Replace(Statement, "^INSERT\s+", "INSERT INTO ", Opts)
            End If

            M = Regex.Match(Statement, "^UPDATE\s+(\w+)\s+SET\s+(.*?)\s+FROM\s+(\w+)\s+INNER\s+JOIN\s+(\w+)\s+ON\s+(.+)$", Opts)
            If M.Success AndAlso String.Equals(M.Groups(1).Value, M.Groups(3).Value, StringComparison.OrdinalIgnoreCase) Then
                Statement = "UPDATE " & M.Groups(1).Value & " SET " & M.Groups(2).Value & " FROM " & M.Groups(4).Value & " WHERE " & M.Groups(5).Value
            End If

            M = Regex.Match(Statement, "^UPDATE\s+(\w+)\s+SET\s+", Opts)
            If M.Success Then
                Dim Target As String = Regex.Escape(M.Groups(1).Value)
                Statement = MapCode(Statement, Function(Code) Regex.Replace(Code, "(\bSET\s+|,\s*)" & Target & "\.(\w+)(\s*=)", "$1$2$3", Opts))
            End If

            Return Expressions(Statement)
        End Function

        ''' <summary>
        ''' IF [NOT] EXISTS (query) BEGIN body END [ELSE BEGIN body END]: the query is run, and the
        ''' body chosen is rewritten and returned.
        ''' </summary>
        Private Function RunIf(Statement As String, Head As Match, Command As VistaDBCommand) As String
            Dim Close As Integer = MatchingParenthesis(Statement, Head.Index + Head.Length - 1)
            Dim Condition As String = Statement.Substring(Head.Index + Head.Length, Close - Head.Index - Head.Length)
            Dim Rest As String = Statement.Substring(Close + 1).Trim()
            If Statement.Substring(0, Head.Length).Replace(" ", "").StartsWith("IF(", StringComparison.OrdinalIgnoreCase) Then
                Rest = Rest.Substring(Rest.IndexOf(")"c) + 1).Trim()
            End If
            Dim Bodies As Match = Regex.Match(Rest, "^BEGIN\b(.*?)\bEND\b\s*(?:ELSE\s+BEGIN\b(.*)\bEND\b)?\s*;?$", Opts)
            If Not Bodies.Success Then Throw New NotSupportedException("IF form not understood: " & Statement)

            Dim Found As Boolean
            Using Query As SqliteCommand = Command.CreateSqliteCommand("SELECT EXISTS (" & Expressions(Condition) & ")")
                Found = Convert.ToInt64(Query.ExecuteScalar()) <> 0
            End Using
            If Head.Groups(1).Success Then Found = Not Found

            Dim Body As String = If(Found, Bodies.Groups(1).Value, Bodies.Groups(2).Value)
            If String.IsNullOrWhiteSpace(Body) Then Return Nothing
            Dim Parts As List(Of String) = SplitStatements(Body).Select(Function(Part) Rewrite(Part, Command)).Where(Function(Part) Part IsNot Nothing).ToList()
            Return If(Parts.Count = 0, Nothing, String.Join("; ", Parts))
        End Function

        ''' <summary>
        ''' SQLite cannot change a column in place: the table is made again under a new definition,
        ''' its rows copied, and its indexes restored. Only the column's type and nullability change.
        ''' </summary>
        Private Sub AlterColumn(Command As VistaDBCommand, Table As String, Column As String, Definition As String)
            Dim TableSql As String = Nothing
            Dim TableName As String = Nothing
            Using Query As SqliteCommand = Command.CreateSqliteCommand("SELECT name, sql FROM sqlite_master WHERE type = 'table' AND name = @vdbTable COLLATE NOCASE")
                Query.Parameters.Clear()
                Query.Parameters.Add(New SqliteParameter("@vdbTable", Table))
                Using Reader = Query.ExecuteReader()
                    If Reader.Read() Then
                        TableName = Reader.GetString(0)
                        TableSql = Reader.GetString(1)
                    End If
                End Using
            End Using
            If TableSql Is Nothing Then Throw New VistaDBException(1, "Table not found: " & Table)

            Dim Open As Integer = TableSql.IndexOf("("c)
            Dim Items As List(Of String) = SplitTopLevel(TableSql.Substring(Open + 1, TableSql.LastIndexOf(")"c) - Open - 1))
            Dim Index As Integer = Items.FindIndex(Function(Item) String.Equals(Unquote(ColumnParts(Item)(0)), Column, StringComparison.OrdinalIgnoreCase))
            If Index < 0 Then Throw New VistaDBException(1, "Column not found: " & Table & "." & Column)

            Dim OldParts As String() = ColumnParts(Items(Index))
            Dim NewParts As String() = ColumnParts("x " & Definition)
            Dim NotNull As Boolean = Regex.IsMatch(NewParts(2), "\bNOT\s+NULL\b", Opts)
            Dim Kept As String = Regex.Replace(OldParts(2), "\b(NOT\s+)?NULL\b|\bCOLLATE\s+\w+", "", Opts).Trim()
            Items(Index) = ColumnDefinition(OldParts(0) & " " & NewParts(1) & If(NotNull, " NOT NULL", "") & If(Kept = "", "", " " & Kept))

            Dim Indexes As New List(Of String)
            Using Query As SqliteCommand = Command.CreateSqliteCommand("SELECT sql FROM sqlite_master WHERE type = 'index' AND tbl_name = @vdbTable AND sql IS NOT NULL")
                Query.Parameters.Clear()
                Query.Parameters.Add(New SqliteParameter("@vdbTable", TableName))
                Using Reader = Query.ExecuteReader()
                    While Reader.Read()
                        Indexes.Add(Reader.GetString(0))
                    End While
                End Using
            End Using

            Dim Temporary As String = """vdb_rebuild_" & TableName & """"
            Dim Steps As New List(Of String) From {
                "CREATE TABLE " & Temporary & " (" & String.Join(", ", Items) & ")",
                "INSERT INTO " & Temporary & " SELECT * FROM """ & TableName & """",
                "DROP TABLE """ & TableName & """",
                "PRAGMA legacy_alter_table = ON",
                "ALTER TABLE " & Temporary & " RENAME TO """ & TableName & """",
                "PRAGMA legacy_alter_table = OFF"}
            Steps.AddRange(Indexes)
            For Each StepSql As String In Steps
                Using StepCommand As SqliteCommand = Command.CreateSqliteCommand(StepSql)
                    StepCommand.Parameters.Clear()
                    StepCommand.ExecuteNonQuery()
                End Using
            Next
        End Sub

        ''' <summary>
        ''' One column definition in SQLite's terms; table constraints pass unchanged.
        ''' </summary>
        Private Function ColumnDefinition(Item As String) As String
            Item = Item.Trim()
            If Regex.IsMatch(Item, "^(CONSTRAINT|PRIMARY|FOREIGN|UNIQUE|CHECK)\b", Opts) Then Return Item
            Dim Parts As String() = ColumnParts(Item)
            Dim TypeName As String = Parts(1)
            Dim Rest As String = Parts(2)
            If Regex.IsMatch(Rest, "\bIDENTITY\s*\(", Opts) Then
                Rest = Regex.Replace(Rest, "\bIDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)|\bNOT\s+NULL\b|\bPRIMARY\s+KEY\b", "", Opts).Trim()
                Return (Parts(0) & " INTEGER PRIMARY KEY AUTOINCREMENT " & Rest).Trim()
            End If
            Rest = Regex.Replace(Rest, "\bFOREIGN\s+KEY\s+REFERENCES\b", "REFERENCES", Opts)
            Dim BaseType As String = Regex.Match(TypeName, "^\w+").Value.ToLowerInvariant()
            If TextTypes.Contains(BaseType) AndAlso Not Regex.IsMatch(Rest, "\bCOLLATE\b", Opts) Then
                TypeName &= " COLLATE NOCASE"
            End If
            Return (Parts(0) & " " & TypeName & " " & Rest).Trim()
        End Function

        ''' <summary>
        ''' Splits a column definition into its name, its type (brackets taken off, size kept) and
        ''' the rest.
        ''' </summary>
        Private Function ColumnParts(Item As String) As String()
            Dim M As Match = Regex.Match(Item.Trim(), "^(\[[^\]]+\]|""[^""]+""|\S+)\s*(?:\[?(\w+)\]?\s*(\(\s*[\w\s,]+\))?)?(.*)$", Opts)
            Dim TypeName As String = M.Groups(2).Value
            If Regex.IsMatch(TypeName, "^(NOT|NULL|PRIMARY|IDENTITY|DEFAULT|REFERENCES|CONSTRAINT|COLLATE)$", RegexOptions.IgnoreCase) Then
                Return {M.Groups(1).Value, String.Empty, (TypeName & " " & M.Groups(3).Value & M.Groups(4).Value).Trim()}
            End If
            Return {M.Groups(1).Value, TypeName & Regex.Replace(M.Groups(3).Value, "\s+", ""), M.Groups(4).Value.Trim()}
        End Function

        ''' <summary>
        ''' Rewrites the expression forms in the code outside string literals.
        ''' </summary>
        Private Function Expressions(Statement As String) As String
            Dim Limit As String = Nothing
            Dim Result As String = MapCode(Statement,
                Function(Code)
                    Code = Regex.Replace(Code, "\bGETDATE\s*\(\s*\)", "datetime('now','localtime')", Opts)
                    Code = Regex.Replace(Code, "\bSCOPE_IDENTITY\s*\(\s*\)|@@IDENTITY\b", "last_insert_rowid()", Opts)
                    Code = Regex.Replace(Code, "\bWITH\s*\(\s*NOLOCK\s*\)", "", Opts)
                    Dim Top As Match = Regex.Match(Code, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", Opts)
                    If Top.Success Then
                        Limit = Top.Groups(2).Value
                        Code = "SELECT " & Top.Groups(1).Value & Code.Substring(Top.Length)
                    End If
                    Return Code
                End Function)
            Result = Concatenation(Result)
            If Limit IsNot Nothing Then Result = Result.TrimEnd(";"c, " "c) & " LIMIT " & Limit
            Return Result
        End Function

        ''' <summary>
        ''' A + with a string literal on either side joins text in T-SQL; SQLite's operator is ||.
        ''' </summary>
        Private Function Concatenation(Statement As String) As String
            Dim Pieces As List(Of KeyValuePair(Of Boolean, String)) = Segments(Statement)
            For i As Integer = 0 To Pieces.Count - 1
                If Pieces(i).Key Then Continue For
                Dim Code As String = Pieces(i).Value
                If i + 1 < Pieces.Count Then Code = Regex.Replace(Code, "\+(\s*)$", "||$1")
                If i > 0 Then Code = Regex.Replace(Code, "^(\s*)\+", "$1||")
                Pieces(i) = New KeyValuePair(Of Boolean, String)(False, Code)
            Next
            Return String.Concat(Pieces.Select(Function(Piece) Piece.Value))
        End Function

        ''' <summary>
        ''' Applies a rewrite to the code parts of the text, leaving string literals as they are.
        ''' </summary>
        Private Function MapCode(Text As String, Map As Func(Of String, String)) As String
            Return String.Concat(Segments(Text).Select(Function(Piece) If(Piece.Key, Piece.Value, Map(Piece.Value))))
        End Function

        ''' <summary>
        ''' Cuts the text into code and 'literal' pieces (True marks a literal).
        ''' </summary>
        Private Function Segments(Text As String) As List(Of KeyValuePair(Of Boolean, String))
            Dim Result As New List(Of KeyValuePair(Of Boolean, String))
            Dim Start As Integer = 0
            Dim i As Integer = 0
            While i < Text.Length
                If Text(i) = "'"c Then
                    If i > Start Then Result.Add(New KeyValuePair(Of Boolean, String)(False, Text.Substring(Start, i - Start)))
                    Dim j As Integer = i + 1
                    While j < Text.Length
                        If Text(j) = "'"c Then
                            If j + 1 < Text.Length AndAlso Text(j + 1) = "'"c Then
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j, Text.Length - 1)
                    Result.Add(New KeyValuePair(Of Boolean, String)(True, Text.Substring(i, j - i + 1)))
                    i = j + 1
                    Start = i
                Else
                    i += 1
                End If
            End While
            If Start < Text.Length Then Result.Add(New KeyValuePair(Of Boolean, String)(False, Text.Substring(Start)))
            Return Result
        End Function

        ''' <summary>
        ''' Splits at commas outside parentheses and literals.
        ''' </summary>
        Private Function SplitTopLevel(Text As String) As List(Of String)
            Return SplitOutside(Text, ","c)
        End Function

        Private Function SplitStatements(Text As String) As List(Of String)
            Return SplitOutside(Text, ";"c).Where(Function(Part) Not String.IsNullOrWhiteSpace(Part)).ToList()
        End Function

        Private Function SplitOutside(Text As String, Separator As Char) As List(Of String)
            Dim Result As New List(Of String)
            Dim Depth As Integer = 0
            Dim Current As New System.Text.StringBuilder
            For Each Piece In Segments(Text)
                If Piece.Key Then
                    Current.Append(Piece.Value)
                    Continue For
                End If
                For Each C As Char In Piece.Value
                    If C = "("c Then Depth += 1
                    If C = ")"c Then Depth -= 1
                    If C = Separator AndAlso Depth = 0 Then
                        Result.Add(Current.ToString().Trim())
                        Current.Clear()
                    Else
                        Current.Append(C)
                    End If
                Next
            Next
            If Current.ToString().Trim() <> "" Then Result.Add(Current.ToString().Trim())
            Return Result
        End Function

        Private Function MatchingParenthesis(Text As String, OpenAt As Integer) As Integer
            Dim Depth As Integer = 0
            Dim Position As Integer = 0
            For Each Piece In Segments(Text)
                If Not Piece.Key Then
                    For k As Integer = 0 To Piece.Value.Length - 1
                        If Position + k < OpenAt Then Continue For
                        If Piece.Value(k) = "("c Then Depth += 1
                        If Piece.Value(k) = ")"c Then
                            Depth -= 1
                            If Depth = 0 Then Return Position + k
                        End If
                    Next
                End If
                Position += Piece.Value.Length
            Next
            Throw New NotSupportedException("Unbalanced parentheses: " & Text)
        End Function

        Private Function Unquote(Name As String) As String
            Return Name.Trim().Trim("["c, "]"c, """"c)
        End Function

    End Module

End Namespace
