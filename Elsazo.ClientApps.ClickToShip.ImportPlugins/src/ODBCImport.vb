' Reads tables from an ODBC data source whose name comes from the DSN property. GetTablesList
' fills the cached _Tables list and GetColumnsList looks tables up in it, so the table list has to
' be fetched before columns can be read. Each call that touches the source opens a new connection
' and closes it in a Finally block, while GetDataSources only lists user DSNs and never connects.
Imports System.Data.Odbc
Imports Elsazo.ClientApps.ClickToShip.[Lib]
Imports Elsazo.ClientApps.ClickToShip.[Lib].Entities

Public Class ODBCImport
    Inherits BaseImportPlugin

    ''' <summary>
    ''' Written by GetTablesList and read by GetColumnsList; it stays Nothing until GetTablesList
    ''' has run.
    ''' </summary>
    Private _Tables As List(Of Table)
    Private _Connection As OdbcConnection = Nothing
    Private _ConnectionString As String = "DSN={0}"
    Public Sub New()
        MyBase.New(Enums.ImportPluginTypeEnum.ODBC)
    End Sub

    Public Overrides Function GetDataTable(Optional TableName As String = "", Optional Condition As DataEntities.TemplateConditionRecord = Nothing, Optional Value As Object = Nothing) As DataTable
        Dim DT As New DataTable

        OpenConnection()
        Try

        'Retrieve the results
        Dim SQL As String = String.Format("SELECT * FROM [{0}]", TableName)
        Dim ConditionValue As String = Nothing

        If Condition IsNot Nothing Then
            ' Trim and ToUpper make the type match ignore case and surrounding spaces, so "
            ' varchar " counts as VARCHAR. A type in neither list adds no filter and every row is
            ' returned.
            Select Case Condition.DataType.Trim.ToUpper
                Case "NUMBER", "INT", "TINYINT", "BIGINT", "FLOAT", "REAL", "MONEY", "NUMERIC", "SMALLINT", "BOOL"
                    ' ODBC binds parameters by position through the ? marker, so the "@Value" name
                    ' given below plays no part in matching. Both branches send the value as text;
                    ' for example, a numeric condition with Value 42 binds the string "42".
                    SQL &= String.Format("WHERE [{0}] = ?", Condition.FieldName)
                    ConditionValue = Value.ToString
                Case "VARCHAR", "NVARCHAR", "TEXT", "NTEXT", "CHAR", "NCHAR"
                    SQL &= String.Format("WHERE [{0}] = ?", Condition.FieldName)
                    ConditionValue = Value.ToString
            End Select
        End If

        Dim Adapt As New OdbcDataAdapter(SQL, _Connection)
        If ConditionValue IsNot Nothing Then
            Adapt.SelectCommand.Parameters.AddWithValue("@Value", ConditionValue)
        End If
        Adapt.Fill(DT)
        Finally
            CloseConnection()
        End Try
        Return DT
    End Function

    Public Overrides Function GetTablesList() As String()
        OpenConnection()
        Try
        _Tables = Manager.GetTables(_Connection)
        Finally
            CloseConnection()
        End Try
        Dim TableNames As New List(Of String)
        For Each TN As Table In _Tables
            TableNames.Add(TN.Name)
        Next
        Return TableNames.ToArray
    End Function

    Public Overrides Function GetColumnsList(TableName As String) As Dictionary(Of String, String)
        OpenConnection()
        Try
        ' A name not found in the cache leaves T as Nothing and produces an empty dictionary
        ' rather than an error.
        Dim T As Table = _Tables.Find(Function(Record As Table)
                                          Return Record.Name = TableName
                                      End Function)
        Dim Items As New Dictionary(Of String, String)
        If T IsNot Nothing Then
            Manager.GetTableWithColumns(_Connection, T)
            For Each Field As Column In T.Columns
                ' Each column type is stored as the upper-cased text of its Type value.
                Items.Add(Field.Name, Field.Type.ToString.ToUpper)
            Next
        End If
        Return Items
        Finally
            CloseConnection()
        End Try
    End Function

    Public Overrides Function GetDataSources() As String()
        Dim UserDSNList() As DataSourceName = Manager.GetUserDSNList()
        Dim DSNs As New List(Of String)
        For Each DS As DataSourceName In UserDSNList
            DSNs.Add(DS.Name)
        Next
        Return DSNs.ToArray
    End Function


    Public Overrides Function TestConnection() As Boolean
        Dim Result As Boolean = False

        Try
            OpenConnection()
            Result = True
        Catch ex As Exception
            Result = False
        Finally
            CloseConnection()
        End Try
        Return Result
    End Function


    Private Sub OpenConnection()
        ' The DSN property fills the {0} slot of "DSN={0}", so all other connection settings come
        ' from that DSN's own configuration.
        _Connection = New OdbcConnection(String.Format(_ConnectionString, GetProperty("DSN", False, Nothing)))
        _Connection.Open()
    End Sub

    Private Sub CloseConnection()
        ' Closing only when open lets the Finally blocks call this after a failed Open without
        ' raising a second error.
        If _Connection.State = ConnectionState.Open Then _Connection.Close()
    End Sub

End Class
