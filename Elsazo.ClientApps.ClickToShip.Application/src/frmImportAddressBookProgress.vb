' Imports the rows of a DataTable into the address book on a background worker, one row at a time.
' The constructor stores the table and the field mapping records and sizes the progress bar to the
' row count. DoWork copies each row's mapped values onto an address book record and a single
' department contact through SetValue, then saves them. Each saved row is reported to
' ProgressChanged, which appends it to the main form's address book grid. Each row that reaches
' the per-row Try gets an ImportResultRecord, which callers read through ImportResultRecords once
' the worker has finished.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Imports System.Data
Imports System.Reflection
Imports System.ComponentModel
Imports System.Text

Public Class frmImportAddressBookProgress
    Inherits Application.frmBaseProgress

#Region " Class Level Variables "

    ''' <summary>
    ''' Source rows to import; its row count also becomes the progress bar maximum.
    ''' </summary>
    Private _DataTable As DataTable = Nothing
    ''' <summary>
    ''' Mapping records, looked up by FieldName in DoWork; a SrcFldName of "(none)" means the
    ''' UserSuppliedValue is used instead of a column.
    ''' </summary>
    Private _ImportFieldDefinitionExtendedRecords As List(Of ImportFieldDefinitionExtendedRecord) = Nothing
    ''' <summary>
    ''' Filled on the worker thread, one entry per row in row order, so it should only be read after
    ''' the worker completes.
    ''' </summary>
    Private _ImportResultRecords As List(Of ImportResultRecord) = Nothing

#End Region ' Class Level Variables

#Region " Properties Region "

    ''' <summary>
    ''' Returns the same list the worker appends to, not a copy.
    ''' </summary>
    Public ReadOnly Property ImportResultRecords As List(Of ImportResultRecord)
        Get
            Return _ImportResultRecords
        End Get
    End Property

#End Region ' Properties Region

#Region " Constructor Region "

    Public Sub New(ByVal ParentForm As Form, ByVal DataTable As DataTable, ByVal ImportFieldDefinitionExtendedRecords As List(Of ImportFieldDefinitionExtendedRecord))
        MyBase.new(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._DataTable = DataTable
        Me._ImportFieldDefinitionExtendedRecords = ImportFieldDefinitionExtendedRecords
        Me._ImportResultRecords = New List(Of ImportResultRecord)

        ' -- Set the progress bar max and step values --
        Me.pbMain.Maximum = _DataTable.Rows.Count
        Me.pbMain.Step = 1
    End Sub

#End Region ' Constructor Region

#Region " Background Worker Region "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_DoWork(sender, e)

        ' Outer Try ends the whole import on errors outside the per-row handling, such as a
        ' duplicate FieldName in ToDictionary; the exception is handed back through e.Result.
        Try
            Dim RowNum As Integer = 0
            Dim ImportFieldDefinitionExtendedRecordsDictionary As Dictionary(Of String, ImportFieldDefinitionExtendedRecord) = Nothing
            ' ToDictionary throws on duplicate field names. A field name missing from the mappings
            ' makes a later lookup throw KeyNotFoundException inside the per-row Try, so every row
            ' fails with that message.
            ImportFieldDefinitionExtendedRecordsDictionary = _ImportFieldDefinitionExtendedRecords.ToDictionary(Of String, ImportFieldDefinitionExtendedRecord)(Function(o) o.FieldName, Function(o) o)

            For Each Row As DataRow In _DataTable.Rows
                ' Fills the base progress text with the 1-based row number, so the third row shows
                ' 3.
                Me._ProgressStatement = String.Format(_ProgressText, (RowNum + 1).ToString)

                Dim ImportResultRecord As New ImportResultRecord

                '-- Code for Address Book Record --
                Dim AddressBookRecord As New AddressBookRecord
                ' The save call takes a list of contacts, but each row builds exactly one contact,
                ' which is added only after validation passes.
                Dim DepartmentContactRecords As New List(Of DepartmentContactRecord)
                Dim DepartmentContactRecord As New DepartmentContactRecord
                Try
                    Dim ImportFieldDefinitionExtendedRecord As ImportFieldDefinitionExtendedRecord = Nothing
                    ' Collects the source column names of required fields that came out empty, as
                    ' "name, " pieces.
                    Dim ValidationErrors As New StringBuilder

                    ' -- Address_Line_1 --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Address_Line_1")
                    ' The last argument marks the field as required: an empty value is recorded as
                    ' an error and the property is left unset.
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Address_Line_1", True)

                    ' -- City --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("City")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "City", True)

                    ' -- Company_Name --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Company_Name")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Company_Name", True)

                    ' -- Company_Ref --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Reference")
                    ' Read through the "Reference" mapping but written to the Company_Ref
                    ' property; every other call uses the same name for both.
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Company_Ref", False)

                    ' -- Country_Code --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Country_Code")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Country_Code", True)


                    ' -- E_Mail --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("E_Mail")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "E_Mail", False)

                    ' -- Fax_No --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Fax_No")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Fax_No", False)

                    ' -- Post_Code --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Post_Code")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Post_Code", False)


                    ' -- State --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("State")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "State", False)

                    ' -- Tel_No --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Tel_No")
                    SetValue(AddressBookRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Tel_No", True)

                    ' -- Dept_ContactExtension --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Dept_ContactExtension")
                    ' Department fields go through the same reflection setter, targeting the
                    ' contact record instead of the address record.
                    SetValue(DepartmentContactRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Dept_ContactExtension", False)

                    ' -- Dept_ContactMobile --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Dept_ContactMobile")
                    SetValue(DepartmentContactRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Dept_ContactMobile", False)


                    ' -- Dept_ContactName --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Dept_ContactName")
                    SetValue(DepartmentContactRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Dept_ContactName", True)

                    ' -- Dept_ContactPhone --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Dept_ContactPhone")
                    SetValue(DepartmentContactRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Dept_ContactPhone", True)

                    ' -- Dept_Name --
                    ImportFieldDefinitionExtendedRecord = ImportFieldDefinitionExtendedRecordsDictionary("Dept_Name")
                    SetValue(DepartmentContactRecord, ValidationErrors, ImportFieldDefinitionExtendedRecord, Row, "Dept_Name", False)

                    Dim ErrorString As String = ValidationErrors.ToString
                    If String.IsNullOrEmpty(ErrorString) = False Then
                        ' Trim then TrimEnd strip the trailing separator, e.g. "Town, Phone, "
                        ' becomes "Town, Phone".
                        ImportResultRecord.ErrorDescription = "No values assigned for these columns " & ErrorString.Trim.TrimEnd(","c)
                        ImportResultRecord.Result = Enums.OperationResultEnum.Failure
                        ' Skips the save and the grid update, but the Finally block still numbers
                        ' and records this failed row.
                        Continue For
                    End If

                    ' -- By default we create the default department because the record one --
                    DepartmentContactRecord.Dept_Default = True
                    ' The single imported contact is always flagged as the default department.
                    DepartmentContactRecords.Add(DepartmentContactRecord)

                    ' -- Save Address Book Record --
                    Dim Response As FunctionResponse
                    Response = AddressBookService.SaveAddressBookRecord(AddressBookRecord, DepartmentContactRecords, Nothing, True, 0)
                    If Response.HasErrors Then
                        ' Turns service error codes into an exception so the per-row Catch records
                        ' the message and marks the row failed.
                        Throw New Exception(ResourcesHelper.GetErrorMessages(Response.ErrorCodes))
                    End If

                    '-- Update Result --
                    ImportResultRecord.ErrorDescription = String.Empty
                    ImportResultRecord.Result = Enums.OperationResultEnum.Success

                    ' Flattens the address and contact records into the grid's row shape; the
                    ' fields are read after the save call.
                    Dim AddressBookFlatRecord As New AddressBookFlatRecord
                    AddressBookFlatRecord.AccountNumber = AddressBookRecord.Shpr_Acct_No
                    AddressBookFlatRecord.Address = AddressBookRecord.Address_Line_1
                    AddressBookFlatRecord.Categories = AddressBookRecord.Categories
                    AddressBookFlatRecord.City = AddressBookRecord.City
                    AddressBookFlatRecord.CompanyName = AddressBookRecord.Company_Name
                    AddressBookFlatRecord.ContactEmail = DepartmentContactRecord.Dept_ContactEmail
                    AddressBookFlatRecord.ContactID = DepartmentContactRecord.ID
                    AddressBookFlatRecord.ContactMobile = DepartmentContactRecord.Dept_ContactMobile
                    AddressBookFlatRecord.ContactName = DepartmentContactRecord.Dept_ContactName
                    AddressBookFlatRecord.ContactPhone = DepartmentContactRecord.Dept_ContactPhone
                    AddressBookFlatRecord.ContactPhoneExt = DepartmentContactRecord.Dept_ContactExtension
                    AddressBookFlatRecord.ContactTitle = DepartmentContactRecord.Dept_ContactTitle
                    AddressBookFlatRecord.Country = AddressBookRecord.Country_Code
                    AddressBookFlatRecord.Country_Name = AddressBookRecord.Country_Name
                    AddressBookFlatRecord.Default_Shpr = AddressBookRecord.Default_Shpr
                    AddressBookFlatRecord.DefaultDept = DepartmentContactRecord.Dept_Default
                    AddressBookFlatRecord.DepartmentName = DepartmentContactRecord.Dept_Name
                    AddressBookFlatRecord.Email = AddressBookRecord.E_Mail
                    AddressBookFlatRecord.Fax = AddressBookRecord.Fax_No
                    AddressBookFlatRecord.ID = AddressBookRecord.ID
                    AddressBookFlatRecord.Is_Consignee = AddressBookRecord.Is_Consignee
                    AddressBookFlatRecord.Is_Shipper = AddressBookRecord.Is_Shipper
                    AddressBookFlatRecord.PostCode = AddressBookRecord.Post_Code
                    AddressBookFlatRecord.Reference = AddressBookRecord.Company_Ref
                    AddressBookFlatRecord.State = AddressBookRecord.State
                    AddressBookFlatRecord.Telephone = AddressBookRecord.Tel_No
                    ' The percentage argument is unused here; the flat record travels in
                    ' UserState, and ProgressChanged steps the bar by one instead.
                    bgMain.ReportProgress(0, AddressBookFlatRecord)
                Catch ex As Exception
                    ' A failure affects only this row; the loop continues with the next one.
                    ImportResultRecord.ErrorDescription = ex.Message
                    ImportResultRecord.Result = Enums.OperationResultEnum.Failure
                Finally
                    ' Finally runs on success, failure and Continue For alike. Incrementing first
                    ' makes RowNumber 1-based, matching the number shown in the progress text.
                    RowNum += 1
                    ImportResultRecord.RowNumber = RowNum
                    _ImportResultRecords.Add(ImportResultRecord)
                End Try
            Next

            ' Nothing signals success. The outer Catch puts the exception object here instead, so
            ' a failure arrives as the result rather than in e.Error.
            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started it, which lets the handler touch the
    ''' grid. It assumes the grid's DataSource is a List(Of AddressBookFlatRecord); any other type
    ''' makes the assignment fail.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        pbMain.PerformStep()
        Dim AddressBookRecords As List(Of AddressBookFlatRecord) = frmMain.grdvAddressBook.DataSource
        ' Appending to the bound list does not by itself redraw the grid, hence the RefreshData
        ' call that follows.
        AddressBookRecords.Add(e.UserState)

        frmMain.grdvAddressBook.RefreshData()
        ' Converts the new item's list index into a row handle; with 10 records already listed,
        ' the new one is index 10.
        frmMain.grdvAddressBook.FocusedRowHandle = frmMain.grdvAddressBook.GetRowHandle(AddressBookRecords.Count - 1)

        ' Leaves only the newly added row selected and scrolls it into view.
        frmMain.grdvAddressBook.ClearSelection()
        frmMain.grdvAddressBook.SelectRow(frmMain.grdvAddressBook.FocusedRowHandle)
        frmMain.grdvAddressBook.MakeRowVisible(frmMain.grdvAddressBook.FocusedRowHandle, False)
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' -- Call the base function first. --
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

    ''' <summary>
    ''' Reads one value for a field, checks the required rule, and sets the property of the same
    ''' name on Obj by reflection. An error is appended to ValidationErrors only when a required
    ''' value is empty.
    ''' </summary>
    Private Sub SetValue(Of T)(ByRef Obj As T, ByRef ValidationErrors As StringBuilder, ByVal ImportFieldDefinitionExtendedRecord As ImportFieldDefinitionExtendedRecord, ByVal DataRow As DataRow, ByVal PropertyName As String, ByVal IsRequired As Boolean)
        '-- If the required value is null --
        Dim SetError As Boolean = False
        Dim InputValue As Object = Nothing
        ' "(none)" means no source column was mapped, so the user's fixed value is used for every
        ' row.
        If ImportFieldDefinitionExtendedRecord.SrcFldName = "(none)" Then
            InputValue = ImportFieldDefinitionExtendedRecord.UserSuppliedValue
        Else
            ' A DBNull cell leaves InputValue as Nothing, so an empty optional column sets the
            ' property to Nothing.
            If DataRow(ImportFieldDefinitionExtendedRecord.SrcFldName) IsNot DBNull.Value Then
                InputValue = DataRow(ImportFieldDefinitionExtendedRecord.SrcFldName)
            End If
        End If

        If IsRequired Then
            ' CStr turns non-string cell values into text for the emptiness test. The name
            ' appended is SrcFldName, which is "(none)" for an empty user-supplied value.
            If InputValue Is Nothing OrElse String.IsNullOrEmpty(CStr(InputValue)) Then
                ValidationErrors.Append(ImportFieldDefinitionExtendedRecord.SrcFldName & ", ")
                SetError = True
            End If
        End If

        '-- If the required is missing we don't set the value --
        If SetError = False Then
            '-- Set the value --
            Dim pInfo As PropertyInfo = Nothing
            ' A property name absent from the target type is silently skipped. A value of the
            ' wrong type makes SetValue throw, which fails the current row.
            pInfo = Obj.GetType.GetProperty(PropertyName)
            If pInfo IsNot Nothing Then
                pInfo.SetValue(Obj, InputValue, Nothing)
            End If
        End If
    End Sub

#End Region ' Background Worker Region

End Class
