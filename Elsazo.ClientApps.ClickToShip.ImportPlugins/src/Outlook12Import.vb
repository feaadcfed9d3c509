' Reads the contacts held in a default folder of a local Outlook profile through late-bound COM
' and exposes them as a single "Contacts" table. The column schema is fixed once, in the
' constructor, and the fill loop writes to the same column names by string. Each data read or
' connection test starts Outlook, logs on, and then logs off and quits through CloseConnection.
' The same DataTable instance is cleared and refilled on each read, so callers share one table
' across calls.
Imports System.Runtime.InteropServices
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Public Class Outlook12Import
    Inherits BaseImportPlugin

    ''' <summary>
    ''' Built once by the constructor and reused. GetColumnsList reads its columns without opening
    ''' Outlook, and GetDataTable returns this same instance each time.
    ''' </summary>
    Private _DataTable As DataTable = Nothing
    ''' <summary>
    ''' Late-bound Outlook objects. OpenConnection sets the first two, and CloseConnection sets them
    ''' back to Nothing so it can tell on the next call whether there is anything to log off or
    ''' quit.
    ''' </summary>
    Private _Application As Object = Nothing
    Private _Namespace As Object = Nothing
    ''' <summary>
    ''' Set only inside GetDataTable. They hold the folder and its item collection that the fill
    ''' loop walks.
    ''' </summary>
    Private _MAPIFolder As Object = Nothing
    Private _Items As Object = Nothing


#Region " ImportService Supported Functions"

    ''' <summary>
    ''' The base type is given the File plugin kind, and the fixed column set is created here so the
    ''' schema exists before any connection is made.
    ''' </summary>
    Public Sub New()
        MyBase.New(ImportPluginTypeEnum.File)

        _DataTable = New DataTable
        BuildDataTable()

    End Sub


    ''' <summary>
    ''' All three parameters are ignored: every call returns every item in the folder. The loop
    ''' reads each property by name through late binding, so an item that lacks a property throws at
    ''' run time and the fill stops.
    ''' </summary>
    Public Overrides Function GetDataTable(Optional ByVal TableName As String = "", Optional ByVal Condition As DataEntities.TemplateConditionRecord = Nothing, Optional ByVal Value As Object = Nothing) As System.Data.DataTable

        OpenConnection()

        ' The folder is picked by its numeric default-folder id on the Outlook namespace object.
        _MAPIFolder = _Namespace.GetDefaultFolder(10)
        _Items = _MAPIFolder.Items

        ' Clearing first keeps repeated calls from adding the same contacts twice. Any rows a
        ' caller kept from an earlier call are removed as well, because the table is shared.
        _DataTable.Rows.Clear()

        For Each objContact As Object In _Items
            Dim CurrentRow As DataRow = _DataTable.NewRow

            CurrentRow("Full Name") = objContact.FullName
            CurrentRow("Title") = objContact.Title
            CurrentRow("Department") = objContact.Department
            CurrentRow("Company Name") = objContact.CompanyName
            CurrentRow("Email1 Address") = objContact.Email1Address
            CurrentRow("Business Address") = objContact.BusinessAddress
            CurrentRow("Business Address City") = objContact.BusinessAddressCity
            ' Country names are turned into CountryRecord IDs. For example, a name the lookup
            ' service knows stores that record's ID, and an unknown name stores an empty string.
            ' An empty or missing country skips the assignment, so the column stays DBNull. The
            ' same rule is repeated for the mailing and other addresses.
            If Not String.IsNullOrEmpty(objContact.BusinessAddressCountry) Then
                Dim CountryRec As CountryRecord = LookupListsService.GetByCountryNameCountryRecord(objContact.BusinessAddressCountry)
                CurrentRow("Business Address Country") = If(IsNothing(CountryRec), String.Empty, CountryRec.ID)
            End If
            CurrentRow("Business Address PostalCode") = objContact.BusinessAddressPostalCode
            CurrentRow("Business Address State") = objContact.BusinessAddressState
            CurrentRow("Business Address Street") = objContact.BusinessAddressStreet
            CurrentRow("Business Telephone Number") = objContact.BusinessTelephoneNumber
            CurrentRow("Business2 Telephone Number") = objContact.Business2TelephoneNumber
            CurrentRow("Business Address PostOffice Box") = objContact.BusinessAddressPostOfficeBox
            CurrentRow("Business Fax Number") = objContact.BusinessFaxNumber
            CurrentRow("Car Telephone Number") = objContact.CarTelephoneNumber
            CurrentRow("Company Main Telephone Number") = objContact.CompanyMainTelephoneNumber
            CurrentRow("First Name") = objContact.FirstName
            CurrentRow("Home2 Telephone Number") = objContact.Home2TelephoneNumber
            CurrentRow("Home Address") = objContact.HomeAddress
            CurrentRow("Home Address City") = objContact.HomeAddressCity
            ' This country value is copied as Outlook gives it, with no lookup, unlike the
            ' business, mailing and other country columns.
            CurrentRow("Home Address Country") = objContact.HomeAddressCountry
            CurrentRow("Home Address PostalCode") = objContact.HomeAddressPostalCode
            CurrentRow("Home Address PostOffice Box") = objContact.HomeAddressPostOfficeBox
            CurrentRow("Home Address State") = objContact.HomeAddressState
            CurrentRow("Home Address Street") = objContact.HomeAddressStreet
            CurrentRow("Home Fax Number") = objContact.HomeFaxNumber
            CurrentRow("Home Telephone Number") = objContact.HomeTelephoneNumber
            CurrentRow("Mailing Address") = objContact.MailingAddress
            CurrentRow("Mailing Address City") = objContact.MailingAddressCity
            If Not String.IsNullOrEmpty(objContact.MailingAddressCountry) Then
                Dim CountryRec As CountryRecord = LookupListsService.GetByCountryNameCountryRecord(objContact.MailingAddressCountry)
                CurrentRow("Mailing Address Country") = If(IsNothing(CountryRec), String.Empty, CountryRec.ID)
            End If
            CurrentRow("Mailing Address PostalCode") = objContact.MailingAddressPostalCode
            CurrentRow("Mailing Address PostOffice Box") = objContact.MailingAddressPostOfficeBox
            CurrentRow("Mailing Address State") = objContact.MailingAddressState
            CurrentRow("Mailing Address Street") = objContact.MailingAddressStreet
            CurrentRow("Other Address") = objContact.OtherAddress
            CurrentRow("Other Address City") = objContact.OtherAddressCity
            If Not String.IsNullOrEmpty(objContact.OtherAddressCountry) Then
                Dim CountryRec As CountryRecord = LookupListsService.GetByCountryNameCountryRecord(objContact.OtherAddressCountry)
                CurrentRow("Other Address Country") = If(IsNothing(CountryRec), String.Empty, CountryRec.ID)
            End If
            CurrentRow("Other Address PostalCode") = objContact.OtherAddressPostalCode
            CurrentRow("Other Address PostOffice Box") = objContact.OtherAddressPostOfficeBox
            CurrentRow("Other Address State") = objContact.OtherAddressState
            CurrentRow("Other Address Street") = objContact.OtherAddressStreet
            CurrentRow("Other Fax Number") = objContact.OtherFaxNumber
            CurrentRow("Other Telephone Number") = objContact.OtherTelephoneNumber

            ' Column names used in this loop must match BuildDataTable exactly. A name that is in
            ' one place but not the other throws when the row is filled.
            _DataTable.Rows.Add(CurrentRow)
        Next

        ' Outlook is quit after every read, so each call to GetDataTable starts a new Outlook
        ' session through OpenConnection.
        CloseConnection()
        Return _DataTable

    End Function


    ''' <summary>
    ''' Only one logical table is offered. GetDataTable does not check that the name it is given
    ''' matches it.
    ''' </summary>
    Public Overrides Function GetTablesList() As String()

        Dim ReturnList As List(Of String) = New List(Of String)
        ReturnList.Add("Contacts")
        Return ReturnList.ToArray()

    End Function


    ''' <summary>
    ''' No data sources are listed for this plugin.
    ''' </summary>
    Public Overrides Function GetDataSources() As String()

        Return Nothing

    End Function


    ''' <summary>
    ''' TableName is ignored. The list comes from the columns built in the constructor, and every
    ''' column is reported with the type label "String".
    ''' </summary>
    Public Overrides Function GetColumnsList(TableName As String) As Dictionary(Of String, String)

        Dim ReturnList As Dictionary(Of String, String) = New Dictionary(Of String, String)
        For Each ColItem As DataColumn In _DataTable.Columns
            ReturnList.Add(ColItem.ColumnName, "String")
        Next
        Return ReturnList

    End Function


    ''' <summary>
    ''' Succeeds only if Outlook can be created and logged on. Any exception from that counts as
    ''' False, and CloseConnection still runs in Finally to release whatever part did open.
    ''' </summary>
    Public Overrides Function TestConnection() As Boolean

        Dim ReturnValue As Boolean = False
        Try
            OpenConnection()
            ReturnValue = True
        Catch
            ReturnValue = False
        Finally
            CloseConnection()
        End Try
        Return ReturnValue

    End Function

#End Region


#Region " Private Functions "

    Private Sub OpenConnection()

        ' Starts or attaches to Outlook through its COM ProgID. Then, using the Outlook object
        ' model's Logon arguments, it logs on to the MAPI namespace with the profile name
        ' "Outlook", no password, no logon dialog and a new session.
        _Application = CreateObject("Outlook.Application", "")
        _Namespace = _Application.GetNamespace("mapi")
        _Namespace.Logon("Outlook", , False, True)

    End Sub

    ''' <summary>
    ''' Each step checks for Nothing because OpenConnection may have failed partway. Logoff comes
    ''' before Quit, and the application COM reference is released before both fields are cleared.
    ''' </summary>
    Private Sub CloseConnection()

        If _Namespace IsNot Nothing Then
            _Namespace.Logoff()
        End If
        If _Application IsNot Nothing Then
            _Application.Quit()
            Marshal.ReleaseComObject(_Application)
        End If
        _Namespace = Nothing
        _Application = Nothing

    End Sub

    ''' <summary>
    ''' Defines every column as String, in the order GetColumnsList reports them. A column added
    ''' here needs a matching assignment in the GetDataTable loop, or it stays DBNull.
    ''' </summary>
    Private Sub BuildDataTable()

        _DataTable.Columns.Add(New DataColumn("Full Name", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Title", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Department", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Company Name", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Email1 Address", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Address", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Address City", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Address Country", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Address PostalCode", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Address State", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Address Street", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Telephone Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business2 Telephone Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Address PostOffice Box", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Business Fax Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Car Telephone Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Company Main Telephone Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("First Name", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home2 Telephone Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Address", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Address City", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Address Country", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Address PostalCode", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Address PostOffice Box", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Address State", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Address Street", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Fax Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Home Telephone Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Mailing Address", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Mailing Address City", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Mailing Address Country", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Mailing Address PostalCode", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Mailing Address PostOffice Box", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Mailing Address State", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Mailing Address Street", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Address", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Address City", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Address Country", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Address PostalCode", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Address PostOffice Box", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Address State", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Address Street", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Fax Number", System.Type.GetType("System.String")))
        _DataTable.Columns.Add(New DataColumn("Other Telephone Number", System.Type.GetType("System.String")))

    End Sub

#End Region

End Class
