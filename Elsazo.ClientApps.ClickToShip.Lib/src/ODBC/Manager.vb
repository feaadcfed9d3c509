Namespace Global.Elsazo.ClientApps.Lib.ODBC

    ''' <summary>
    ''' The user's ODBC data sources, and the tables and columns of one of them. The data sources are
    ''' read from the user's data source file of the driver manager (unixODBC: the file named by
    ''' ODBCINI, else .odbc.ini in the user's home folder); tables and columns come from the driver's
    ''' catalog functions SQLTables and SQLColumns.
    ''' </summary>
    Public Class Manager

        ''' <summary>
        ''' Standard ODBC values. SQL_OV_ODBC3 asks for ODBC 3 behaviour, under which drivers report
        ''' date and time columns as types 91 to 93 rather than 9 to 11.
        ''' </summary>
        Private Const SQL_HANDLE_ENV As Short = 1
        Private Const SQL_HANDLE_DBC As Short = 2
        Private Const SQL_HANDLE_STMT As Short = 3
        Private Const SQL_ATTR_ODBC_VERSION As Integer = 200
        Private Const SQL_OV_ODBC3 As Integer = 3
        ''' <summary>
        ''' As a length argument, SQL_NTS tells the function that the string ends at its terminating
        ''' null, so no byte count is needed.
        ''' </summary>
        Private Const SQL_NTS As Short = -3
        Private Const SQL_DRIVER_NOPROMPT As UShort = 0
        Private Const SQL_C_CHAR As Short = 1
        ''' <summary>
        ''' SQLFetch returns this once the rows run out. Succeeded counts it as a failure, so
        ''' ReadCatalog tests for it before calling Check.
        ''' </summary>
        Private Const SQL_NO_DATA As Short = 100
        ''' <summary>
        ''' In a length indicator, this value means the cell is SQL NULL and the buffer holds
        ''' nothing.
        ''' </summary>
        Private Const SQL_NULL_DATA As Integer = -1

        ''' <summary>
        ''' Every other return code, including SQL_NO_DATA (100) and SQL_ERROR (-1), counts as
        ''' failure.
        ''' </summary>
        Private Shared Function Succeeded(ReturnCode As Short) As Boolean
            ' SQL_SUCCESS (0) and SQL_SUCCESS_WITH_INFO (1).
            Return ReturnCode = 0 OrElse ReturnCode = 1
        End Function

#Region " Data sources "

        ''' <summary>
        ''' One entry per section of the user's data source file, named after the section, with the
        ''' section's keys (Description, Driver, Server, ...) and the Driver as the driver's name. No file
        ''' gives an empty list.
        ''' </summary>
        Public Shared Function GetUserDSNList() As Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.DataSourceName()
            ' An ODBCINI that is set but empty is treated as unset.
            Dim FileName As String = Environment.GetEnvironmentVariable("ODBCINI")
            If String.IsNullOrEmpty(FileName) Then
                FileName = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".odbc.ini")
            End If

            Dim Result As New List(Of Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.DataSourceName)
            ' A missing file gives an empty array. A file that exists but cannot be read makes
            ' ReadAllLines throw.
            If Not IO.File.Exists(FileName) Then
                Return Result.ToArray
            End If

            ' Sections are kept in a list, in file order, so two sections with the same name
            ' become two separate entries.
            Dim Sections As New List(Of KeyValuePair(Of String, List(Of KeyValuePair(Of String, String))))
            For Each Line As String In IO.File.ReadAllLines(FileName)
                Dim Text As String = Line.Trim
                ' Only whole-line comments are skipped. "Server = db1 ; main" keeps "db1 ; main"
                ' as the value.
                If Text.Length = 0 OrElse Text.StartsWith(";") OrElse Text.StartsWith("#") Then
                    Continue For
                End If
                ' "[ Sales ]" opens a section named "Sales", because the brackets are dropped and
                ' the rest is trimmed.
                If Text.StartsWith("[") AndAlso Text.EndsWith("]") Then
                    Sections.Add(New KeyValuePair(Of String, List(Of KeyValuePair(Of String, String)))(Text.Substring(1, Text.Length - 2).Trim, New List(Of KeyValuePair(Of String, String))))
                ElseIf Sections.Count > 0 AndAlso Text.Contains("=") Then
                    ' The split is at the first '=', so "Options=a=b" gives key "Options" and
                    ' value "a=b".
                    Dim Index As Integer = Text.IndexOf("="c)
                    Sections(Sections.Count - 1).Value.Add(New KeyValuePair(Of String, String)(Text.Substring(0, Index).Trim, Text.Substring(Index + 1).Trim))
                End If
            Next

            For Each Section In Sections
                ' [ODBC Data Sources] lists the names of the sources, and is no source itself.
                If String.Equals(Section.Key, "ODBC Data Sources", StringComparison.OrdinalIgnoreCase) Then
                    Continue For
                End If
                ' Elements and ElementsValues are parallel arrays of equal length, in file order,
                ' and duplicate keys are kept.
                Dim Elements As String() = Section.Value.Select(Function(Item) Item.Key).ToArray
                Dim ElementsValues As String() = Section.Value.Select(Function(Item) Item.Value).ToArray
                ' The Driver key is matched ignoring case, and the first one wins. A section
                ' without it gets an empty driver name.
                Dim DriverName As String = Section.Value.Where(Function(Item) String.Equals(Item.Key, "Driver", StringComparison.OrdinalIgnoreCase)).Select(Function(Item) Item.Value).FirstOrDefault
                Result.Add(Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.DataSourceName.ParseForDataSourceName(Section.Key, If(DriverName, String.Empty), Elements, ElementsValues))
            Next
            Return Result.ToArray
        End Function

#End Region

#Region " Tables and columns "

        ''' <summary>
        ''' The tables of the data source that Connection is open on, each with an empty column list
        ''' that GetTableWithColumns fills.
        ''' </summary>
        Public Shared Function GetTables(Connection As System.Data.Odbc.OdbcConnection) As List(Of Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.Table)
            Dim Result As New List(Of Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.Table)
            ' Only Connection's ConnectionString is used, through ReadCatalog's own native
            ' connection. Column 3 of SQLTables' result is TABLE_NAME. Null catalog and schema
            ' leave those unrestricted, and the type "TABLE" leaves out views and system tables.
            For Each Row As String() In ReadCatalog(Connection, Function(Statement) SQLTables(Statement, Nothing, 0, Nothing, 0, Nothing, 0, "TABLE", SQL_NTS), 3)
                Result.Add(New Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.Table(Row(0), New List(Of Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.Column)))
            Next
            Return Result
        End Function

        ''' <summary>
        ''' Reads the columns of Table, in their order, into Table.Columns, which it empties first, so
        ''' asking again for the same table does not repeat them.
        ''' </summary>
        Public Shared Sub GetTableWithColumns(Connection As System.Data.Odbc.OdbcConnection, Table As Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.Table)
            ' Clearing first means a failed read leaves Table with no columns, not a partial list.
            Table.Columns.Clear()
            ' COLUMN_NAME, DATA_TYPE, COLUMN_SIZE and NULLABLE of SQLColumns' result set.
            For Each Row As String() In ReadCatalog(Connection, Function(Statement) SQLColumns(Statement, Nothing, 0, Nothing, 0, Table.Name, SQL_NTS, Nothing, 0), 4, 5, 7, 11)
                Dim Size As Integer = 0
                ' COLUMN_SIZE can be NULL for some types. TryParse then fails and Size stays 0.
                Integer.TryParse(Row(2), Size)
                ' NULLABLE is 1 for nullable, 0 for not nullable and 2 for unknown. Only "1" gives
                ' True, so unknown counts as not nullable.
                Table.Columns.Add(New Global.Elsazo.ClientApps.ClickToShip.Lib.Entities.Column(Row(0), GetColumnType(CInt(Row(1))), Size, Row(3) = "1"))
            Next
        End Sub

        ''' <summary>
        ''' The ODBC SQL data type codes grouped as the import sees them.
        ''' </summary>
        Private Shared Function GetColumnType(SqlDataType As Integer) As Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ColumnTypeEnum
            ' Numeric codes include DECIMAL (3), INTEGER (4), DOUBLE (8), BIGINT (-5) and TINYINT
            ' (-6). A DATE from an ODBC 3 driver arrives as 91 and becomes DateTime. Character
            ' types, wide or not, fall through to Text.
            Select Case SqlDataType
                Case 2, 3, 4, 5, 6, 7, 8, -5, -6
                    Return Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ColumnTypeEnum.Number
                Case 9, 10, 11, 91, 92, 93
                    Return Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ColumnTypeEnum.DateTime
                Case -7
                    Return Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ColumnTypeEnum.Bool
                Case -11
                    Return Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ColumnTypeEnum.Guid
                Case Else
                    Return Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.ColumnTypeEnum.Text
            End Select
        End Function

        ''' <summary>
        ''' Connects to the data source of Connection's connection string, runs one catalog function and
        ''' returns the given columns (1-based) of each row as text.
        ''' </summary>
        Private Shared Function ReadCatalog(Connection As System.Data.Odbc.OdbcConnection, CatalogFunction As Func(Of IntPtr, Short), ParamArray Columns As UShort()) As List(Of String())
            Dim Result As New List(Of String())
            ' The handles start at zero, so Finally frees only what was actually allocated before
            ' a failure.
            Dim Environment As IntPtr = IntPtr.Zero
            Dim DatabaseConnection As IntPtr = IntPtr.Zero
            Dim Statement As IntPtr = IntPtr.Zero
            ' Set only after SQLDriverConnect succeeds, so SQLDisconnect is never called on a
            ' handle that never connected.
            Dim Connected As Boolean = False
            Try
                Check(SQLAllocHandle(SQL_HANDLE_ENV, IntPtr.Zero, Environment), "SQLAllocHandle")
                ' The ODBC version must be set on the environment before a connection handle can
                ' be allocated from it.
                Check(SQLSetEnvAttr(Environment, SQL_ATTR_ODBC_VERSION, New IntPtr(SQL_OV_ODBC3), 0), "SQLSetEnvAttr")
                Check(SQLAllocHandle(SQL_HANDLE_DBC, Environment, DatabaseConnection), "SQLAllocHandle")
                Dim OutLength As Short = 0
                ' NOPROMPT shows no dialog, so a connection string missing required details fails
                ' here. No completed connection string is requested back.
                Check(SQLDriverConnect(DatabaseConnection, IntPtr.Zero, Connection.ConnectionString, SQL_NTS, Nothing, 0, OutLength, SQL_DRIVER_NOPROMPT), "SQLDriverConnect")
                Connected = True
                Check(SQLAllocHandle(SQL_HANDLE_STMT, DatabaseConnection, Statement), "SQLAllocHandle")
                ' The caller supplies only the catalog call. ReadCatalog keeps ownership of every
                ' handle and frees them whatever happens.
                Check(CatalogFunction(Statement), "catalog function")

                ' One buffer is reused for every cell. SQL_C_CHAR always writes a terminating
                ' null, so at most 1023 bytes of text fit.
                Dim Buffer(1023) As Byte
                Do
                    Dim ReturnCode As Short = SQLFetch(Statement)
                    If ReturnCode = SQL_NO_DATA Then Exit Do
                    Check(ReturnCode, "SQLFetch")
                    Dim Row(Columns.Length - 1) As String
                    For Index As Integer = 0 To Columns.Length - 1
                        Dim Length As IntPtr = IntPtr.Zero
                        ' Column numbers are 1-based result-set positions. Drivers may require
                        ' SQLGetData to read columns in ascending order, which the callers' lists
                        ' keep (4, 5, 7, 11).
                        Check(SQLGetData(Statement, Columns(Index), SQL_C_CHAR, Buffer, New IntPtr(Buffer.Length), Length), "SQLGetData")
                        ' Length is the full size of the value, not what was copied. A 1500-byte
                        ' name yields Min(1500, 1023) = 1023 bytes, decoded as UTF-8. The
                        ' truncation warning passes Check as SQL_SUCCESS_WITH_INFO.
                        Row(Index) = If(Length.ToInt64 = SQL_NULL_DATA, Nothing, Text.Encoding.UTF8.GetString(Buffer, 0, CInt(Math.Min(Length.ToInt64, Buffer.Length - 1))))
                    Next
                    Result.Add(Row)
                Loop
            Finally
                ' Cleanup runs in the reverse order of setup, and its return codes are ignored, so
                ' it cannot replace an exception already in flight.
                If Statement <> IntPtr.Zero Then SQLFreeHandle(SQL_HANDLE_STMT, Statement)
                If Connected Then SQLDisconnect(DatabaseConnection)
                If DatabaseConnection <> IntPtr.Zero Then SQLFreeHandle(SQL_HANDLE_DBC, DatabaseConnection)
                If Environment <> IntPtr.Zero Then SQLFreeHandle(SQL_HANDLE_ENV, Environment)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' The message carries only the function name and return code. No diagnostic records are
        ''' read.
        ''' </summary>
        Private Shared Sub Check(ReturnCode As Short, FunctionName As String)
            If Not Succeeded(ReturnCode) Then
                Throw New InvalidOperationException(String.Format("ODBC {0} failed ({1}).", FunctionName, ReturnCode))
            End If
        End Sub

#End Region

#Region " ODBC driver manager (odbc32.dll; Mono maps it to unixODBC's libodbc) "

        ''' <summary>
        ''' Handles are IntPtr so they match the native pointer size in both 32-bit and 64-bit
        ''' processes.
        ''' </summary>
        <Runtime.InteropServices.DllImport("odbc32.dll")>
        Private Shared Function SQLAllocHandle(HandleType As Short, InputHandle As IntPtr, ByRef OutputHandle As IntPtr) As Short
        End Function

        <Runtime.InteropServices.DllImport("odbc32.dll")>
        Private Shared Function SQLSetEnvAttr(EnvironmentHandle As IntPtr, Attribute As Integer, Value As IntPtr, StringLength As Integer) As Short
        End Function

        ''' <summary>
        ''' Ansi marshalling passes null-terminated narrow strings, which is what SQL_NTS describes.
        ''' </summary>
        <Runtime.InteropServices.DllImport("odbc32.dll", CharSet:=Runtime.InteropServices.CharSet.Ansi)>
        Private Shared Function SQLDriverConnect(ConnectionHandle As IntPtr, WindowHandle As IntPtr, InConnectionString As String, StringLength1 As Short, OutConnectionString As Text.StringBuilder, BufferLength As Short, ByRef StringLength2 As Short, DriverCompletion As UShort) As Short
        End Function

        ''' <summary>
        ''' A Nothing string marshals as a null pointer, which is how SQLTables is told not to
        ''' filter on that argument.
        ''' </summary>
        <Runtime.InteropServices.DllImport("odbc32.dll", CharSet:=Runtime.InteropServices.CharSet.Ansi)>
        Private Shared Function SQLTables(StatementHandle As IntPtr, CatalogName As String, NameLength1 As Short, SchemaName As String, NameLength2 As Short, TableName As String, NameLength3 As Short, TableType As String, NameLength4 As Short) As Short
        End Function

        <Runtime.InteropServices.DllImport("odbc32.dll", CharSet:=Runtime.InteropServices.CharSet.Ansi)>
        Private Shared Function SQLColumns(StatementHandle As IntPtr, CatalogName As String, NameLength1 As Short, SchemaName As String, NameLength2 As Short, TableName As String, NameLength3 As Short, ColumnName As String, NameLength4 As Short) As Short
        End Function

        <Runtime.InteropServices.DllImport("odbc32.dll")>
        Private Shared Function SQLFetch(StatementHandle As IntPtr) As Short
        End Function

        ''' <summary>
        ''' BufferLength and StrLenOrInd are SQLLEN in ODBC, which is pointer-sized, hence IntPtr
        ''' rather than Integer.
        ''' </summary>
        <Runtime.InteropServices.DllImport("odbc32.dll")>
        Private Shared Function SQLGetData(StatementHandle As IntPtr, ColumnNumber As UShort, TargetType As Short, TargetValue As Byte(), BufferLength As IntPtr, ByRef StrLenOrInd As IntPtr) As Short
        End Function

        <Runtime.InteropServices.DllImport("odbc32.dll")>
        Private Shared Function SQLDisconnect(ConnectionHandle As IntPtr) As Short
        End Function

        <Runtime.InteropServices.DllImport("odbc32.dll")>
        Private Shared Function SQLFreeHandle(HandleType As Short, Handle As IntPtr) As Short
        End Function

#End Region

    End Class

End Namespace
