' Reads a delimited text file through the ACE OLE DB text driver. Before each connection it writes
' a Schema.ini next to the file that describes the delimiter, the text qualifier and whether there
' is a header row. The driver's data source is the file's folder, so files in that folder appear
' as tables. Each public call opens its own connection and closes it again.
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums

Public Class TextImport
    Inherits BaseImportPlugin

    Private _Tables As List(Of String)


    Private _Connection As OleDbConnection = Nothing
    ''' <summary>
    ''' {0} receives the folder and {1} the HDR setting. The Extended Properties quote opened here
    ''' is closed by the HDR fragment: with headers the result ends in FMT=Delimited;HDR=YES".
    ''' </summary>
    Private _ConnectionString As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties=""text;MAXSCANROWS=0;FMT=Delimited;{1}"

    ''' <summary>
    ''' Set by CreateSchemaFile. BuildConnectionString reads its folder, so the schema file must be
    ''' written before the string is formatted.
    ''' </summary>
    Private _FileInfo As FileInfo = Nothing


#Region " ImportService Supported Functions"

    Public Sub New()
        MyBase.New(ImportPluginTypeEnum.File)

    End Sub


    Public Overrides Function GetDataTable(Optional ByVal TableName As String = "", Optional ByVal Condition As DataEntities.TemplateConditionRecord = Nothing, Optional ByVal Value As Object = Nothing) As System.Data.DataTable

        Dim ReturnValue As DataTable = New DataTable
        Try
        OpenConnection()
        ' Any "]" is removed so the name cannot end the bracketed identifier early, and a Nothing
        ' name becomes an empty string.
        Dim DA As OleDbDataAdapter = New OleDbDataAdapter(String.Format("SELECT * FROM [{0}]", If(TableName, "").Replace("]", "")), _Connection)
        DA.Fill(ReturnValue)
        Finally
            CloseConnection()
        End Try
        Return ReturnValue

    End Function


    Public Overrides Function GetDataSources() As String()

        Return Nothing

    End Function


    Public Overrides Function GetTablesList() As String()

        Dim dt As DataTable = Nothing
        OpenConnection()
        ' The fourth restriction limits the schema rows to the TABLE type. With a folder as the
        ' data source, these are the text files the driver finds there.
        dt = _Connection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
        Dim ReturnValue As List(Of String) = New List(Of String)
        For Each ReturnRow As DataRow In dt.Rows
            ReturnValue.Add(ReturnRow("TABLE_NAME").ToString())
        Next
        CloseConnection()
        Return ReturnValue.ToArray()

    End Function


    Public Overrides Function GetColumnsList(ByVal TableName As String) As Dictionary(Of String, String)

        Dim dt As DataTable = Nothing
        OpenConnection()
        ' The third restriction filters on the table name. Column types are not reported, so each
        ' value in the result is an empty string.
        Dim Restrictions() As String = New String() {Nothing, Nothing, TableName, Nothing}
        dt = _Connection.GetSchema("Columns", Restrictions)
        Dim ReturnValue As Dictionary(Of String, String) = New Dictionary(Of String, String)
        For Each ColumnRow As DataRow In dt.Rows
            ReturnValue.Add(ColumnRow("COLUMN_NAME").ToString(), "")
        Next
        CloseConnection()
        Return ReturnValue

    End Function


    ''' <summary>
    ''' Rewrites Schema.ini on every connection, with a section named after the file. For example,
    ''' C:\data\orders.csv with ";" gives the lines [orders.csv] and Format=Delimited(;). Any
    ''' existing Schema.ini in that folder is overwritten.
    ''' </summary>
    Private Sub CreateSchemaFile()

        Dim FilePath As String = GetProperty("FilePath", False, Nothing)
        Dim Delimiter As String = GetProperty("Delimiter", False, Nothing)
        Dim Qualifier As String = GetProperty("Qualifier", False, Nothing)
        Dim Headers As Boolean = GetProperty("HasHeaders", False, Nothing)

        _FileInfo = New FileInfo(FilePath)

        Dim Schema As StringBuilder = New StringBuilder
        Schema.AppendLine("[" & _FileInfo.Name & "]")
        Schema.AppendLine("Format=Delimited(" & Delimiter & ")")
        Schema.AppendLine("TextQualifier=(" & Qualifier & ")")
        Schema.AppendLine("ColNameHeader=" & IIf(Headers, "True", "False"))

        File.WriteAllText(_FileInfo.DirectoryName & "\Schema.ini", Schema.ToString)

    End Sub


    Private Function BuildConnectionString() As String

        Dim FilePath As String = GetProperty("FilePath", False, Nothing)
        Dim Headers As Boolean = GetProperty("HasHeaders", False, Nothing)

        CreateSchemaFile()

        ' Headers picks the HDR fragment, which also carries the closing quote of the Extended
        ' Properties value.
        Return String.Format(_ConnectionString, _FileInfo.DirectoryName, If(Headers, "HDR=YES""", "HDR=NO"""))

    End Function


    ''' <summary>
    ''' Returns False for any failure while writing the schema or opening the connection.
    ''' CloseConnection runs in Finally in both cases.
    ''' </summary>
    Public Overrides Function TestConnection() As Boolean

        Dim ReturnValue As Boolean = False
        Try
            OpenConnection()
            ReturnValue = True
        Catch ex As Exception
            ReturnValue = False
        Finally
            CloseConnection()
        End Try
        Return ReturnValue

    End Function

#End Region


#Region " Private Functions "

    Private Sub OpenConnection()

        _Connection = New OleDbConnection(BuildConnectionString())
        _Connection.Open()

    End Sub


    Private Sub CloseConnection()

        ' The state check makes this safe to call after a failed Open, or when no connection was
        ' created at all.
        If _Connection IsNot Nothing AndAlso _Connection.State = ConnectionState.Open Then
            _Connection.Close()
        End If

    End Sub

#End Region

End Class
