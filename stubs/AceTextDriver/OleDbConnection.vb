' Stand-in for System.Data.OleDb's OleDbConnection over the ACE text driver (Provider=Microsoft.ACE.OLEDB.12.0, Extended Properties "text"): Mono has no OLE DB, so TextImport's calls land here. It lives in TextImport's own namespace, where the name is found before the file's Imports.

Namespace Global.Elsazo.ClientApps.ClickToShip.ImportPlugins

    ''' <summary>
    ''' A connection to a folder of delimited text files, read as the text driver reads them: each
    ''' .txt, .csv, .tab or .asc file is a table named like "orders#csv"; its section in the folder's
    ''' Schema.ini gives the format (Delimited(x), CSVDelimited, TabDelimited), the TextQualifier and
    ''' ColNameHeader, and HDR in the connection string counts where Schema.ini says nothing. Columns
    ''' without a header are F1, F2, ...; an empty field is NULL. Every column is read as text.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDisposable

        Private Shared ReadOnly _TextExtensions As String() = {".txt", ".csv", ".tab", ".asc"}

        Private _State As ConnectionState = ConnectionState.Closed
        Private _Folder As String
        Private _HasHeaders As Boolean = True

        Public Property ConnectionString As String

        Public Sub New(ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return _State
            End Get
        End Property

        Public Sub Open()
            Dim Builder As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim Provider As String = If(Builder.ContainsKey("Provider"), CStr(Builder("Provider")), String.Empty)
            Dim ExtendedProperties As String = If(Builder.ContainsKey("Extended Properties"), CStr(Builder("Extended Properties")), String.Empty)
            If Not Provider.StartsWith("Microsoft.ACE.OLEDB", StringComparison.OrdinalIgnoreCase) OrElse
               Not ExtendedProperties.Split(";"c).Any(Function(Item) Item.Trim.Equals("text", StringComparison.OrdinalIgnoreCase)) Then
                Throw New InvalidOperationException("Only the ACE text driver is available: " & ConnectionString)
            End If
            _Folder = If(Builder.ContainsKey("Data Source"), CStr(Builder("Data Source")), String.Empty)
            If Not Directory.Exists(_Folder) Then
                Throw New DirectoryNotFoundException(String.Format("'{0}' is not a valid path.", _Folder))
            End If
            _HasHeaders = Not ExtendedProperties.Split(";"c).Any(Function(Item) Item.Replace(" ", "").Equals("HDR=NO", StringComparison.OrdinalIgnoreCase))
            _State = ConnectionState.Open
        End Sub

        Public Sub Close()
            _State = ConnectionState.Closed
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>
        ''' OleDbSchemaGuid.Tables: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE, one row per text
        ''' file; the third restriction is a table name, the fourth a table type.
        ''' </summary>
        Public Function GetOleDbSchemaTable(Schema As Guid, Restrictions As Object()) As DataTable
            CheckOpen()
            ' Any schema other than Tables throws here, unlike OleDbConnection, which answers
            ' every schema rowset its provider supports. The Tables rowset built below also lacks
            ' the TABLE_GUID, DESCRIPTION, TABLE_PROPID, DATE_CREATED and DATE_MODIFIED columns
            ' that OLE DB defines for it.
            If Schema <> OleDbSchemaGuid.Tables Then
                Throw New NotSupportedException("The text driver lists only its tables.")
            End If
            Dim Result As New DataTable("Tables")
            For Each Name As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                Result.Columns.Add(Name)
            Next
            For Each FileName As String In Directory.GetFiles(_Folder).OrderBy(Function(Item) Item, StringComparer.OrdinalIgnoreCase)
                If _TextExtensions.Contains(Path.GetExtension(FileName).ToLowerInvariant) Then
                    Dim TableName As String = Path.GetFileName(FileName).Replace("."c, "#"c)
                    If Restriction(Restrictions, 2, TableName) AndAlso Restriction(Restrictions, 3, "TABLE") Then
                        Result.Rows.Add(DBNull.Value, DBNull.Value, TableName, "TABLE")
                    End If
                End If
            Next
            Return Result
        End Function

        ''' <summary>
        ''' The "Columns" collection: TABLE_NAME, COLUMN_NAME and ORDINAL_POSITION of the table named by
        ''' the third restriction.
        ''' </summary>
        Public Function GetSchema(CollectionName As String, RestrictionValues As String()) As DataTable
            CheckOpen()
            If Not String.Equals(CollectionName, "Columns", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("The text driver describes only its columns.")
            End If
            ' A restrictions array that is Nothing or has fewer than three entries throws here,
            ' while OleDbConnection accepts fewer restrictions. A fourth entry, the column name,
            ' is ignored. The result has only three columns, while the real Columns collection
            ' also describes catalog, schema, data type and size.
            Dim TableName As String = RestrictionValues(2)
            Dim Result As New DataTable("Columns")
            Result.Columns.Add("TABLE_NAME")
            Result.Columns.Add("COLUMN_NAME")
            Result.Columns.Add("ORDINAL_POSITION", GetType(Long))
            For Each Column As DataColumn In ReadTable(TableName).Columns
                Result.Rows.Add(TableName, Column.ColumnName, Column.Ordinal + 1)
            Next
            Return Result
        End Function

        Private Shared Function Restriction(Restrictions As Object(), Index As Integer, Value As String) As Boolean
            If Restrictions Is Nothing OrElse Restrictions.Length <= Index OrElse Restrictions(Index) Is Nothing Then
                Return True
            End If
            Return String.Equals(CStr(Restrictions(Index)), Value, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Sub CheckOpen()
            If _State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
        End Sub

        ''' <summary>
        ''' The whole text file behind TableName ("orders#csv" or "orders.csv").
        ''' </summary>
        Friend Function ReadTable(TableName As String) As DataTable
            CheckOpen()
            Dim FileName As String = TableName.Replace("#"c, "."c)
            Dim FilePath As String = Path.Combine(_Folder, FileName)
            If Not File.Exists(FilePath) Then
                Throw New FileNotFoundException(String.Format("The text driver could not find the object '{0}'.", TableName), FilePath)
            End If

            ' The driver's defaults, then the file's section of Schema.ini.
            Dim Delimiter As Char = ","c
            Dim Qualifier As String = """"
            Dim HasHeaders As Boolean = _HasHeaders
            ' Only the Format, TextQualifier and ColNameHeader keys are read, unlike the ACE text
            ' driver, which also applies them. Column definitions, MaxScanRows, CharacterSet and a
            ' FixedLength format have no effect here, so a fixed-length file is split on commas.
            For Each Setting As KeyValuePair(Of String, String) In ReadSchemaSection(FileName)
                Select Case Setting.Key.ToLowerInvariant
                    Case "format"
                        Dim Delimited As Match = Regex.Match(Setting.Value, "^Delimited\((.+)\)$", RegexOptions.IgnoreCase)
                        If Delimited.Success Then
                            Delimiter = Delimited.Groups(1).Value(0)
                        ElseIf Setting.Value.Equals("TabDelimited", StringComparison.OrdinalIgnoreCase) Then
                            Delimiter = ControlChars.Tab
                        End If
                    Case "textqualifier"
                        Qualifier = Setting.Value.Trim("("c, ")"c)
                        If Qualifier.Equals("none", StringComparison.OrdinalIgnoreCase) Then Qualifier = String.Empty
                    Case "colnameheader"
                        HasHeaders = Setting.Value.Equals("True", StringComparison.OrdinalIgnoreCase)
                End Select
            Next

            Dim Records As List(Of List(Of String)) = ReadRecords(File.ReadAllText(FilePath), Delimiter, Qualifier)
            Dim Result As New DataTable(TableName)
            Dim Width As Integer = If(Records.Count = 0, 0, Records.Max(Function(Record) Record.Count))
            For Index As Integer = 0 To Width - 1
                Dim Header As String = If(HasHeaders AndAlso Index < Records(0).Count, Records(0)(Index), Nothing)
                ' Every column is typed String, unlike the ACE text driver, which guesses numeric
                ' and date types from the rows it scans.
                Result.Columns.Add(If(String.IsNullOrEmpty(Header), "F" & (Index + 1), Header), GetType(String))
            Next
            For Each Record As List(Of String) In Records.Skip(If(HasHeaders, 1, 0))
                Dim Row As DataRow = Result.NewRow
                For Index As Integer = 0 To Record.Count - 1
                    Row(Index) = If(String.IsNullOrEmpty(Record(Index)), CObj(DBNull.Value), Record(Index))
                Next
                Result.Rows.Add(Row)
            Next
            Return Result
        End Function

        Private Function ReadSchemaSection(FileName As String) As List(Of KeyValuePair(Of String, String))
            Dim Result As New List(Of KeyValuePair(Of String, String))
            Dim SchemaFile As String = Path.Combine(_Folder, "Schema.ini")
            If Not File.Exists(SchemaFile) Then
                Return Result
            End If
            Dim InSection As Boolean = False
            For Each Line As String In File.ReadAllLines(SchemaFile)
                Dim Text As String = Line.Trim
                If Text.StartsWith("[") AndAlso Text.EndsWith("]") Then
                    InSection = String.Equals(Text.Substring(1, Text.Length - 2).Trim, FileName, StringComparison.OrdinalIgnoreCase)
                ElseIf InSection AndAlso Text.Contains("=") Then
                    Result.Add(New KeyValuePair(Of String, String)(Text.Substring(0, Text.IndexOf("="c)).Trim, Text.Substring(Text.IndexOf("="c) + 1).Trim))
                End If
            Next
            Return Result
        End Function

        ''' <summary>
        ''' Splits the text into records and fields. A qualified field may hold delimiters, line breaks
        ''' and doubled qualifiers; unqualified fields are trimmed; blank lines are skipped.
        ''' </summary>
        Private Shared Function ReadRecords(Text As String, Delimiter As Char, Qualifier As String) As List(Of List(Of String))
            Dim Records As New List(Of List(Of String))
            Dim Record As New List(Of String)
            Dim Field As New StringBuilder
            Dim Quoted As Boolean = False
            Dim InQuotes As Boolean = False
            Dim Index As Integer = 0
            Dim EndField = Sub()
                               Record.Add(If(Quoted, Field.ToString, Field.ToString.Trim))
                               Field.Clear()
                               Quoted = False
                           End Sub
            Do While Index < Text.Length
                Dim Character As Char = Text(Index)
                If InQuotes Then
                    If Character = Qualifier(0) Then
                        If Index + 1 < Text.Length AndAlso Text(Index + 1) = Qualifier(0) Then
                            Field.Append(Character)
                            Index += 1
                        Else
                            InQuotes = False
                        End If
                    Else
                        Field.Append(Character)
                    End If
                ElseIf Qualifier.Length > 0 AndAlso Character = Qualifier(0) AndAlso Field.ToString.Trim.Length = 0 Then
                    Field.Clear()
                    Quoted = True
                    InQuotes = True
                ElseIf Character = Delimiter Then
                    EndField()
                ElseIf Character = ControlChars.Cr OrElse Character = ControlChars.Lf Then
                    If Character = ControlChars.Cr AndAlso Index + 1 < Text.Length AndAlso Text(Index + 1) = ControlChars.Lf Then Index += 1
                    If Record.Count > 0 OrElse Field.Length > 0 OrElse Quoted Then
                        EndField()
                        Records.Add(Record)
                        Record = New List(Of String)
                    End If
                Else
                    Field.Append(Character)
                End If
                Index += 1
            Loop
            If Record.Count > 0 OrElse Field.Length > 0 OrElse Quoted Then
                EndField()
                Records.Add(Record)
            End If
            Return Records
        End Function

    End Class

    Public NotInheritable Class OleDbSchemaGuid

        ''' <summary>
        ''' DBSCHEMA_TABLES.
        ''' </summary>
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")

    End Class

    ''' <summary>
    ''' Fills a DataTable from "SELECT * FROM [table]", the one query TextImport sends.
    ''' </summary>
    Public Class OleDbDataAdapter

        Private ReadOnly _SelectCommandText As String
        Private ReadOnly _Connection As OleDbConnection

        Public Sub New(SelectCommandText As String, SelectConnection As OleDbConnection)
            _SelectCommandText = SelectCommandText
            _Connection = SelectConnection
        End Sub

        Public Function Fill(DataTable As DataTable) As Integer
            Dim Query As Match = Regex.Match(_SelectCommandText, "^\s*SELECT\s+\*\s+FROM\s+(?:\[(?<name>[^\]]*)\]|(?<name>\S+))\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not Query.Success Then
                Throw New NotSupportedException("The text driver answers only SELECT * FROM [table]: " & _SelectCommandText)
            End If
            ' ReadTable throws when the connection is closed, unlike DbDataAdapter.Fill, which
            ' opens a closed connection itself and closes it again afterwards.
            Dim Source As DataTable = _Connection.ReadTable(Query.Groups("name").Value)
            For Each Column As DataColumn In Source.Columns
                If Not DataTable.Columns.Contains(Column.ColumnName) Then DataTable.Columns.Add(Column.ColumnName, Column.DataType)
            Next
            For Each Row As DataRow In Source.Rows
                Dim Target As DataRow = DataTable.NewRow
                For Each Column As DataColumn In Source.Columns
                    Target(Column.ColumnName) = Row(Column)
                Next
                DataTable.Rows.Add(Target)
            Next
            Return Source.Rows.Count
        End Function

    End Class

End Namespace
