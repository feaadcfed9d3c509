' Imports contact records from a fixed SQL Server database by joining its address book with
' department contacts and renaming the columns. Every public call that touches the database opens
' a fresh connection built from the ServerName property and closes it before returning, so no
' connection stays open between calls. GetTablesList and GetColumnsList describe that one result
' set without connecting, so their names must stay in step with the query's aliases.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Elsazo.ClientApps.ClickToShip.[Lib]

Public Class ClickToShip4Import
    Inherits BaseImportPlugin
    Private _Connection As SqlConnection = Nothing
    ''' <summary>
    ''' The {0} slot receives the server name; the catalog is fixed and Windows integrated security
    ''' is used, so no credentials are kept here.
    ''' </summary>
    Private _ConnectionString As String = "Data Source = {0};Initial Catalog = ClickToShip; Integrated Security = True"
    Public Sub New()
        MyBase.New(Enums.ImportPluginTypeEnum.SQL)
    End Sub

    Public Overrides Function GetDataTable(Optional TableName As String = "", Optional Condition As DataEntities.TemplateConditionRecord = Nothing, Optional Value As Object = Nothing) As DataTable
        Dim DT As New DataTable

        OpenConnection()
        ' Each alias is a key returned by GetColumnsList, so renaming one side without the other
        ' breaks column mapping for callers. Contacts with no matching address book row are
        ' dropped by the inner join.
        Dim SQL As String = "SELECT Dept_ContactName AS [Name], Dept_Name AS [Department Name], Dept_ContactPhone AS [Phone], " & _
                            "Dept_ContactExtension AS [Extension], Dept_ContactEmail AS [Email], Dept_ContactMobile AS [Mobile], " & _
                            "Dept_ContactTitle AS [Title], Shpr_Acct_No AS [Account], Company_Name AS [Company Name], Company_Ref AS [Reference], " & _
                            "Address_Line_1 AS [Address 1], Post_Code AS [Post Code], City AS [City], State AS [State], Country_Code AS [Country], " & _
                            "Tel_No AS [Company Phone], Fax_No AS [Company Fax], E_Mail AS [E Mail] FROM AddressBook INNER JOIN DepartmentsContacts ON DepartmentsContacts.Shipper_UniqueID = AddressBook.Company_ID"

        Dim Adapt As New SqlDataAdapter(SQL, _Connection)
        Try
            ' Fill runs inside Try so that the Finally closes the connection even when the query
            ' throws.
            Adapt.Fill(DT)
        Finally
            CloseConnection()
        End Try
        Return DT
    End Function

    Public Overrides Function GetTablesList() As String()
        Dim Tables As New List(Of String)
        ' "Contacts" is the only table offered, matching the single joined query.
        Tables.Add("Contacts")
        Return Tables.ToArray
    End Function

    Public Overrides Function GetDataSources() As String()
        Return Nothing
    End Function

    Public Overrides Function GetColumnsList(TableName As String) As Dictionary(Of String, String)
        Dim Items As New Dictionary(Of String, String)
        ' Each name here equals an alias in the GetDataTable query, and all are reported as
        ' String.
        Items.Add("Name", "String")
        Items.Add("Department Name", "String")
        Items.Add("Phone", "String")
        Items.Add("Extension", "String")
        Items.Add("Email", "String")
        Items.Add("Mobile", "String")
        Items.Add("Title", "String")
        Items.Add("Account", "String")
        Items.Add("Company Name", "String")
        Items.Add("Reference", "String")
        Items.Add("Address 1", "String")
        Items.Add("Post Code", "String")
        Items.Add("City", "String")
        Items.Add("State", "String")
        Items.Add("Country", "String")
        Items.Add("Company Phone", "String")
        Items.Add("Company Fax", "String")
        Items.Add("E Mail", "String")
        Return Items
    End Function

    Public Overrides Function TestConnection() As Boolean
        Dim Result As Boolean = False

        Try
            ' True means the server accepted the connection; any exception, including one caused
            ' by an empty or wrong ServerName, yields False instead of propagating.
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
        ' A new connection object replaces the field on every call, so CloseConnection acts on the
        ' most recent one.
        _Connection = New SqlConnection(BuildConnectionString())
        _Connection.Open()
    End Sub

    Private Sub CloseConnection()
        If _Connection.State = ConnectionState.Open Then _Connection.Close()
    End Sub

    Private Function BuildConnectionString() As String
        Dim ServerName As String = CStr(GetProperty("ServerName", False, Nothing))
        Return String.Format(_ConnectionString, ServerName)
    End Function

End Class
