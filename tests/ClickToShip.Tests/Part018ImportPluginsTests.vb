''' <summary>
''' 018's jobs as the program runs them: each plugin made from its ImportPlugins row by
''' Type.GetType(ClassName) (011 BaseImportForm), validators found by name in
''' ClickToShipImportPlugins (011 ImportPluginsHelper), mappers through ImportingService. Source
''' files are made in a temp folder; the databases are the 006 tests' upgraded copies.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part018ImportPluginsTests
    Implements IClassFixture(Of Part006Databases), IDisposable

    ''' <summary>
    ''' A fresh temp folder per test instance, named with a GUID; Dispose deletes it with everything
    ''' in it.
    ''' </summary>
    Private ReadOnly _Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "Part018ImportPluginsTests-" & Guid.NewGuid.ToString("N"))).FullName

    Public Sub New(Databases As Part006Databases)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes recursively, so the source files the tests created go too.
        IO.Directory.Delete(_Folder, True)
    End Sub

    Private Shared Function CreatePlugin(ImportType As Integer, Name As String) As CTSLib.IImportPlugin
        ' Finds the plugin row by display name among the plugins for that import type.
        ' Type.GetType then needs an assembly-qualified name unless the type is in the calling
        ' assembly or mscorlib.
        Dim Plugin As ImportPlugin = ImportingService.GetImportPlugins(ImportType).Find(Function(Record) Record.Name = Name)
        Return CType(Activator.CreateInstance(Type.GetType(Plugin.ClassName)), CTSLib.IImportPlugin)
    End Function

    Private Shared Function CreateValidator(ClassName As String) As CTSLib.IImportFieldValidator
        ' Loads the plugins assembly by name and instantiates the first type with that simple
        ' name; First throws if there is none.
        Return CType(Activator.CreateInstance(Reflection.Assembly.Load("ClickToShipImportPlugins").GetTypes().First(Function(T) T.Name = ClassName)), CTSLib.IImportFieldValidator)
    End Function

    ''' <summary>
    ''' Builds a one-column table named "Value" with one row per value, validates that column with
    ''' the typed value Nothing, and returns the error codes as text.
    ''' </summary>
    Private Shared Function Validate(ClassName As String, ParamArray Values As String()) As String()
        Dim Table As New DataTable
        Table.Columns.Add("Value")
        For Each Value As String In Values
            Table.Rows.Add(Value)
        Next
        Return CreateValidator(ClassName).Validate(New ImportFieldValidationInput(ClassName, "Value", Nothing, ClassName), Table).ErrorCodes.Select(Function(Code) Code.ToText).ToArray
    End Function

    <Fact>
    Public Sub ExcelImport_ReadsXlsxAndXls_AndTheTemplateValidatorsReportTheUnknownCountry()
        ' Keys are import field names; values are the sheet's header texts.
        Dim Columns As New Dictionary(Of String, String) From {{"Rcpt_Country", "Country"}, {"Rcpt_Email", "Email"}, {"Product", "Product"}, {"Services", "Services"}}
        ' The same checks run for xlsx (XSSF) and xls (HSSF); CType makes the array's element type
        ' IWorkbook.
        For Each Workbook As NPOI.SS.UserModel.IWorkbook In {New NPOI.XSSF.UserModel.XSSFWorkbook(), CType(New NPOI.HSSF.UserModel.HSSFWorkbook(), NPOI.SS.UserModel.IWorkbook)}
            Dim Sheet = Workbook.CreateSheet("Waybills")
            ' A header row, then two data rows; the second has the unknown country Atlantis.
            For Each Cells As String() In {Columns.Values.ToArray, New String() {"JO", "ali@example.com", "PDX", "CODS"}, New String() {"Atlantis", "sam@example.com", "PPX", "CODS"}}
                ' PhysicalNumberOfRows serves as the next index, so the rows land at 0, 1 and 2.
                Dim Row = Sheet.CreateRow(Sheet.PhysicalNumberOfRows)
                For Index As Integer = 0 To Cells.Length - 1
                    Row.CreateCell(Index).SetCellValue(Cells(Index))
                Next
            Next
            Dim FilePath As String = IO.Path.Combine(_Folder, "waybills." & If(TypeOf Workbook Is NPOI.XSSF.UserModel.XSSFWorkbook, "xlsx", "xls"))
            Using Stream As New IO.FileStream(FilePath, IO.FileMode.Create)
                Workbook.Write(Stream)
            End Using

            Dim Plugin = CreatePlugin(1, "Microsoft Excel")
            Plugin.SetProperty("FilePath", FilePath)
            Assert.True(Plugin.TestConnection())
            Assert.Equal({"Waybills"}, Plugin.GetTablesList())
            ' Columns come from the header row, in header order.
            Assert.Equal(Columns.Values, Plugin.GetColumnsList("Waybills").Keys)
            Dim Table As DataTable = Plugin.GetDataTable("Waybills")
            ' The header row supplies column names and is not returned as data.
            Assert.Equal({"JO", "Atlantis"}, Table.Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Country"))))

            ' For each import-type-1 field that validates before importing and is mapped here,
            ' creates its validator by class name and runs it on the mapped column.
            Dim Results = ImportingService.GetImportFieldsDefinitions(1).Where(Function(Field) Field.PerformValidationLogicBeforeImporting AndAlso Columns.ContainsKey(Field.FieldName)) _
                .Select(Function(Field) CreateValidator(Field.ValidatorClassName).Validate(New ImportFieldValidationInput(Field.FieldName, Columns(Field.FieldName), Nothing, Field.ValidatorClassName), Table)).ToList
            ' Each of the four mapped fields gives one result.
            Assert.Equal(4, Results.Count)
            Dim Failed = Results.Single(Function(Result) Not Result.Result)
            Assert.Equal("Rcpt_Country", Failed.FieldName)
            ' Error text is the code, "##", then the offending value.
            Assert.Equal({"ReceiverCountryDoesNotExist##Atlantis"}, Failed.ErrorCodes.Select(Function(Code) Code.ToText))
        Next
    End Sub

    <Fact>
    Public Sub TextImport_ReadsTheDelimitedFile_AsSchemaIniDescribesIt()
        Dim FilePath As String = IO.Path.Combine(_Folder, "orders.csv")
        ' Semicolon-delimited, with a single-quote qualifier around a value that contains the
        ' delimiter, and an empty Receiver in row 2.
        IO.File.WriteAllText(FilePath, "Reference;Receiver;Pieces" & vbCrLf & "R1;'Smith; Sons';2" & vbCrLf & "R2;;1" & vbCrLf)
        Dim Plugin = CreatePlugin(1, "Text File")
        Plugin.SetProperty("FilePath", FilePath)
        Plugin.SetProperty("HasHeaders", True)
        Plugin.SetProperty("Delimiter", ";")
        Plugin.SetProperty("Qualifier", "'")

        Assert.True(Plugin.TestConnection())
        ' The table name is the file name with "." replaced by "#".
        Assert.Equal({"orders#csv"}, Plugin.GetTablesList())
        Assert.Equal({"Reference", "Receiver", "Pieces"}, Plugin.GetColumnsList("orders#csv").Keys)
        Dim Table As DataTable = Plugin.GetDataTable("orders#csv")
        ' The qualifier is stripped and the embedded delimiter kept; Pieces comes back as text.
        Assert.Equal({"R1", "Smith; Sons", "2"}, Table.Rows(0).ItemArray)
        ' An empty field reads as DBNull, not as an empty string.
        Assert.Equal(DBNull.Value, Table.Rows(1)("Receiver"))

        Plugin.SetProperty("HasHeaders", False)
        ' With headers off, the columns get the generated names F1 to F3.
        Assert.Equal({"F1", "F2", "F3"}, Plugin.GetColumnsList("orders#csv").Keys)
    End Sub

    <Fact>
    Public Sub ODBCImport_ReadsAUserDataSource_OnTheSQLiteDriver()
        Dim DatabaseFile As String = IO.Path.Combine(_Folder, "orders.db")
        Using Connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DatabaseFile)
            Connection.Open()
            Using Command = Connection.CreateCommand()
                ' A SQLite file with one table and two rows, for the ODBC driver to open.
                Command.CommandText = "CREATE TABLE Receivers (Name TEXT, Country TEXT, Pieces INTEGER); INSERT INTO Receivers VALUES ('Ali', 'JO', 2), ('Sam', 'GB', 1)"
                Command.ExecuteNonQuery()
            End Using
        End Using
        Dim IniFile As String = IO.Path.Combine(_Folder, "odbc.ini")
        ' A user ODBC configuration defining DSN Orders on the SQLite3 driver and that file.
        IO.File.WriteAllText(IniFile, "[Orders]" & vbLf & "Description = Test orders" & vbLf & "Driver = SQLite3" & vbLf & "Database = " & DatabaseFile & vbLf)
        ' ODBCINI is process-wide, so the previous value is restored in Finally.
        Dim UserIni As String = Environment.GetEnvironmentVariable("ODBCINI")
        Environment.SetEnvironmentVariable("ODBCINI", IniFile)
        Try
            Dim Plugin = CreatePlugin(1, "ODBC Data Source")
            Assert.Equal({"Orders"}, Plugin.GetDataSources())
            Assert.Equal("Test orders", Elsazo.ClientApps.Lib.ODBC.Manager.GetUserDSNList().Single().Description)
            Plugin.SetProperty("DSN", "Orders")
            Assert.True(Plugin.TestConnection())
            Assert.Equal({"Receivers"}, Plugin.GetTablesList())
            Assert.Equal({"Name", "Country", "Pieces"}, Plugin.GetColumnsList("Receivers").Keys)
            ' The INTEGER column is reported as type "NUMBER".
            Assert.Equal("NUMBER", Plugin.GetColumnsList("Receivers")("Pieces"))

            ' The condition Country = "JO" on a TEXT field leaves only Ali.
            Dim Table As DataTable = Plugin.GetDataTable("Receivers", New TemplateConditionRecord With {.FieldName = "Country", .DataType = "TEXT"}, "JO")
            Assert.Equal("Ali", Table.Rows.Cast(Of DataRow).Single()("Name"))
            Plugin.SetProperty("DSN", "Missing")
            ' An unknown DSN makes TestConnection return False rather than throw.
            Assert.False(Plugin.TestConnection())
        Finally
            Environment.SetEnvironmentVariable("ODBCINI", UserIni)
        End Try
    End Sub

    ''' <summary>
    ''' As 011's frmImportAddressBookProgress saves each row: company, address and the contact as
    ''' the default department.
    ''' </summary>
    <Fact>
    Public Sub Outlook12Import_ReadsTheContactsFolder_AndTheRowsAreSavedToTheAddressBook()
        Dim ContactsFile As String = IO.Path.Combine(_Folder, "Contacts.xml")
        ' Two contacts; the second has only a name, a company and an unknown country.
        IO.File.WriteAllText(ContactsFile, "<ArrayOfContactItem>" &
            "<ContactItem><FullName>Ali Haddad</FullName><CompanyName>Haddad Trading</CompanyName><BusinessAddressStreet>1 King St</BusinessAddressStreet><BusinessAddressCity>Amman</BusinessAddressCity><BusinessAddressCountry>Jordan</BusinessAddressCountry><BusinessTelephoneNumber>065551234</BusinessTelephoneNumber></ContactItem>" &
            "<ContactItem><FullName>Sam Lee</FullName><CompanyName>Lee Ltd</CompanyName><BusinessAddressCountry>Atlantis</BusinessAddressCountry></ContactItem>" &
            "</ArrayOfContactItem>")
        Dim UserContacts As String = Environment.GetEnvironmentVariable("OUTLOOK_CONTACTS")
        ' OUTLOOK_CONTACTS points the plugin at this file; the previous value is restored in
        ' Finally.
        Environment.SetEnvironmentVariable("OUTLOOK_CONTACTS", ContactsFile)
        Try
            ' Import type 2 lists the address book plugins.
            Dim Plugin = CreatePlugin(2, "Microsoft Outlook Contacts")
            Assert.True(Plugin.TestConnection())
            Assert.Equal({"Contacts"}, Plugin.GetTablesList())
            Dim Table As DataTable = Plugin.GetDataTable("Contacts")
            ' Columns use spaced names, such as "Full Name".
            Assert.Equal({"Ali Haddad", "Sam Lee"}, Table.Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Full Name"))))
            ' Country names become country codes; one the lookup does not know becomes empty.
            Assert.Equal({"JO", ""}, Table.Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Business Address Country"))))

            Dim Contact As DataRow = Table.Rows(0)
            Dim Company As New AddressBookRecord With {.Company_Name = CStr(Contact("Company Name")), .Address_Line_1 = CStr(Contact("Business Address Street")),
                .City = CStr(Contact("Business Address City")), .Country_Code = CStr(Contact("Business Address Country")), .Tel_No = CStr(Contact("Business Telephone Number"))}
            Dim Departments As New List(Of DepartmentContactRecord) From {New DepartmentContactRecord With {.Dept_ContactName = CStr(Contact("Full Name")), .Dept_ContactPhone = CStr(Contact("Business Telephone Number")), .Dept_Default = True}}
            Assert.False(AddressBookService.SaveAddressBookRecord(Company, Departments, Nothing, True, 0).HasErrors)
            ' Saving fills Country_Name from Country_Code, so JO becomes Jordan.
            Assert.Equal("Jordan", Company.Country_Name)
        Finally
            Environment.SetEnvironmentVariable("OUTLOOK_CONTACTS", UserContacts)
        End Try
    End Sub

    <Fact>
    Public Sub Mappers_FillTheReceiverFromTheReference_AndTheShipperFromTheAccount()
        ' Company reference NF1 and shipper account ACC100 are the keys the two mappers look up.
        Dim Company As New AddressBookRecord With {.Company_Name = "Nasser Freight", .Company_Ref = "NF1", .Shpr_Acct_No = "ACC100", .Address_Line_1 = "9 Airport Rd",
            .City = "Amman", .Country_Code = "JO", .Tel_No = "065559876"}
        Dim Departments As New List(Of DepartmentContactRecord) From {New DepartmentContactRecord With {.Dept_Name = "Sales", .Dept_ContactName = "Omar Nasser", .Dept_ContactPhone = "065559876", .Dept_Default = True}}
        Assert.False(AddressBookService.SaveAddressBookRecord(Company, Departments, Nothing, True, 0).HasErrors)
        Dim Table As New DataTable
        Table.Columns.Add("Ref")
        Table.Columns.Add("Account")
        Table.Rows.Add("NF1", "ACC100")

        ' Typed Object so the asserts below read its properties late-bound.
        Dim Waybill As Object = New WaybillRecord
        ' Looks up the address book entry by the Ref column's value, NF1, and fills the receiver
        ' from the company and its default department.
        ImportingService.LoadImportFieldMapper("ReceiverLookupReferenceMapper").Map(New ImportFieldMapperInput("Receiver", "Ref", Nothing), Table.Rows(0), Waybill)
        ' Looks up the entry by the Account column's value, ACC100, and fills the shipper fields
        ' from the same company and department.
        ImportingService.LoadImportFieldMapper("ShipperAccountNumberMapper").Map(New ImportFieldMapperInput("Account", "Account", Nothing), Table.Rows(0), Waybill)

        Assert.Equal({"Nasser Freight", "Omar Nasser", "Amman", "JO"}, {Waybill.Rcpt_Name, Waybill.Rcpt_Co_Dept, Waybill.Rcpt_City, Waybill.Rcpt_Country})
        Assert.Equal({"Nasser Freight", "Omar Nasser", "Sales", "JO"}, {Waybill.Shpr_Company, Waybill.Shpr_Name, Waybill.Shpr_Dept, Waybill.Shpr_Country})
        ' Shpr_ID is the ID that saving gave the company.
        Assert.Equal(Company.ID, Waybill.Shpr_ID)
    End Sub

    ''' <summary>
    ''' A lookup reference left at "(none)" with the empty user value a fresh import gives it: the
    ''' row keeps its own receiver even when an address book entry has an empty reference.
    ''' </summary>
    <Fact>
    Public Sub TemplateWithTheLookupReferenceUnmapped_KeepsTheRowsReceiver()
        ' Sets up the shipper account and stock that BuildWaybill relies on.
        Part006LibTests.AddShipperAccountAndStock()
        ' Company_Ref is empty here, the case that must not match the empty user value below.
        Dim Company As New AddressBookRecord With {.Company_Name = "No Ref Trading", .Company_Ref = "", .Address_Line_1 = "1 Hill St", .City = "Amman", .Country_Code = "JO", .Tel_No = "065550001"}
        Dim Departments As New List(Of DepartmentContactRecord) From {New DepartmentContactRecord With {.Dept_ContactName = "Sami", .Dept_ContactPhone = "065550001", .Dept_Default = True}}
        Assert.False(AddressBookService.SaveAddressBookRecord(Company, Departments, Nothing, True, 0).HasErrors)
        Dim Table As New DataTable
        Table.Columns.Add("Name")
        Table.Columns.Add("City")
        Table.Columns.Add("Country")
        Table.Rows.Add("Gulf Spice House", "Dubai", "AE")
        ' Name, city and country map straight from the row. The lookup reference has source
        ' "(none)" and empty user value, with the receiver mapper attached.
        Dim Details As New List(Of TemplateDetailRecord) From {New TemplateDetailRecord With {.FieldName = "Rcpt_Name", .SourceFieldName = "Name"},
            New TemplateDetailRecord With {.FieldName = "Rcpt_City", .SourceFieldName = "City"}, New TemplateDetailRecord With {.FieldName = "Rcpt_Country", .SourceFieldName = "Country"},
            New TemplateDetailRecord With {.FieldName = "Rcpt_LookupRef", .SourceFieldName = "(none)", .UserSuppliedValue = "", .HasSpecialDataMappingLogic = True, .DataMapperClassName = "ReceiverLookupReferenceMapper"}}

        Dim Waybill = WaybillService.BuildWaybill(Table.Rows(0), New FullTemplateRecord(New TemplateRecord, Details, Nothing))

        ' The receiver stays as the row gave it; the empty-reference entry is not applied.
        Assert.Equal({"Gulf Spice House", "Dubai", "AE"}, {Waybill.Rcpt_Name, Waybill.Rcpt_City, Waybill.Rcpt_Country})
    End Sub

    ''' <summary>
    ''' Each kind of rule with one good and one bad value in the mapped column; a column left
    ''' unmapped checks the value the user typed.
    ''' </summary>
    <Fact>
    Public Sub Validators_PassTheGoodValue_AndReportTheBadOne()
        ' In each call the first value is good and the second bad, and only the bad one yields a
        ' code. For some codes the text after "##" is empty.
        Assert.Equal({"RequireIOSSFormat##"}, Validate("IOSSValidator", "IM0123456789", "IM123"))
        Assert.Equal({"InvalidTaxPaid##maybe"}, Validate("TaxPaidValidator", "yes", "maybe"))
        ' A blank value gives NoTaxPaidValueFound instead of InvalidTaxPaid.
        Assert.Equal({"NoTaxPaidValueFound##"}, Validate("TaxPaidValidator", "N", " "))
        Assert.Equal({"ShipperCountryDoesNotExist##ZZ"}, Validate("ShipperCountryValidator", "GB", "ZZ"))
        Assert.Equal({"CustomsCurrencyDoesNotExist##XYZ"}, Validate("CustomsCurrencyValidator", "USD", "XYZ"))
        ' Lowercase "wzvzrj" and the empty value pass; only "WZ-VZ" is reported.
        Assert.Equal({"ShortCodeInvalid##WZ-VZ"}, Validate("ShortCodeValidator", "wzvzrj", "WZ-VZ", ""))

        ' Source "(none)" with typed value XYZ: the typed value is checked, against an empty
        ' table.
        Dim Typed = CreateValidator("CustomsCurrencyValidator").Validate(New ImportFieldValidationInput("Currency", "(none)", "XYZ", "CustomsCurrencyValidator"), New DataTable)
        Assert.Equal({"CustomsCurrencyDoesNotExist##XYZ"}, Typed.ErrorCodes.Select(Function(Code) Code.ToText))
    End Sub

    ''' <summary>
    ''' The import wizard's Delimiters page for a text file with the file name and the delimiter
    ''' both left empty: Next marks both boxes, not only the first that refuses.
    ''' </summary>
    <Fact>
    Public Sub ImportWizard_DelimitersPageWithTwoEmptyBoxes_MarksBoth()
        ' The language must be set before the form is built, so button texts such as "&Next >" are
        ' in English.
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        Using Form As New App.WaybillsImportForm()
            Dim Errors As String() = Nothing
            ' A WinForms timer ticks on the UI thread inside ShowDialog's message loop, 200 ms
            ' after start. Stopping it first makes the handler run once.
            Using Clicker As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler Clicker.Tick, Sub()
                                             Clicker.Stop()
                                             ' The Next button is found by its text in the
                                             ' wizard's only flow panel.
                                             Dim NextButton = Form.wzImport.Controls.OfType(Of System.Windows.Forms.FlowLayoutPanel)().Single().Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(B) B.Text = "&Next >")
                                             Form.wzImport.SelectedPage = Form.wpSourceType
                                             Form.lstDataSources.SelectedIndex = Form.lstDataSources.FindStringExact("Text File")
                                             ' The first click goes from the source-type page
                                             ' onward; the second tries to leave the Delimiters
                                             ' page and triggers validation there.
                                             NextButton.PerformClick()
                                             NextButton.PerformClick()
                                             ' Both boxes' error texts are read before the form
                                             ' closes.
                                             Errors = {Form.ValidationProvider1.GetError(Form.txtFilePath), Form.ValidationProvider1.GetError(Form.txtDelimiter)}
                                             ' Setting DialogResult closes the modal dialog and
                                             ' returns from ShowDialog.
                                             Form.DialogResult = System.Windows.Forms.DialogResult.Cancel
                                         End Sub
                Clicker.Start()
                Form.ShowDialog()
            End Using
            ' If the tick never ran, Errors is still Nothing and Assert.All throws.
            Assert.All(Errors, Sub(E) Assert.NotEmpty(E))
        End Using
    End Sub

    ''' <summary>
    ''' A workbook's empty sheet, which GetTablesList offers, gives no columns and no rows.
    ''' </summary>
    <Fact>
    Public Sub ExcelImport_EmptySheet_HasNoColumnsAndNoRows()
        Dim Workbook As New NPOI.XSSF.UserModel.XSSFWorkbook()
        ' "Waybills" gets one header cell; "Notes" gets no rows at all.
        Workbook.CreateSheet("Waybills").CreateRow(0).CreateCell(0).SetCellValue("Rcpt_Country")
        Workbook.CreateSheet("Notes")
        Dim FilePath As String = IO.Path.Combine(_Folder, "sheets.xlsx")
        Using Stream As New IO.FileStream(FilePath, IO.FileMode.Create)
            Workbook.Write(Stream)
        End Using

        Dim Plugin = CreatePlugin(1, "Microsoft Excel")
        Plugin.SetProperty("FilePath", FilePath)
        ' Both sheets are offered, in workbook order, including the empty one.
        Assert.Equal({"Waybills", "Notes"}, Plugin.GetTablesList())
        Assert.Empty(Plugin.GetColumnsList("Notes"))
        Dim Table As DataTable = Plugin.GetDataTable("Notes")
        ' The empty sheet yields a table with zero columns and zero rows.
        Assert.Equal({0, 0}, {Table.Columns.Count, Table.Rows.Count})
    End Sub

End Class
