''' <summary>
''' Copies of the databases the 007 build lays out (Data/*.dat beside the tests), in a temp folder
''' that system.settings points at, brought to 6048 by the upgrade ladder as a first start does.
''' One set serves every 006 test; system.settings is put back afterwards.
''' </summary>
Public Class Part006Databases
    Implements IDisposable

    ''' <summary>
    ''' The settings file sits beside the assembly holding DBs.DBMain, so the settings service reads
    ''' the file that this constructor rewrites.
    ''' </summary>
    Private ReadOnly _SettingsFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DBs.DBMain).Assembly.Location), "system.settings")
    ''' <summary>
    ''' This holds the file's text as it was found, or stays Nothing when there was no file, and
    ''' Dispose uses that to choose between deleting the file and writing the text back.
    ''' </summary>
    Private ReadOnly _SettingsText As String
    ''' <summary>
    ''' A GUID formatted with "N" (no hyphens) gives each fixture its own empty folder, so the
    ''' copies below start from nothing.
    ''' </summary>
    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Part006LibTests-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        ' The current settings are read before anything below overwrites them, so that Dispose can
        ' restore them exactly.
        If IO.File.Exists(_SettingsFile) Then
            _SettingsText = IO.File.ReadAllText(_SettingsFile)
        Else
            ' What a first start finds: no folder chosen yet.
            IO.File.WriteAllText(_SettingsFile, "<Settings><UserName /><Password /><CurrentEngine /><DatabaseLocation /><AuthenticationMode /><FirstRun>True</FirstRun></Settings>")
        End If
        ' Only *.dat files from the Data folder under the test run's base directory are copied.
        IO.Directory.CreateDirectory(Folder)
        For Each DataFile As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"), "*.dat")
            ' File.Copy without overwrite throws if the name already exists, and the new folder
            ' starts empty, so each file is copied once.
            IO.File.Copy(DataFile, IO.Path.Combine(Folder, IO.Path.GetFileName(DataFile)))
        Next
        ' This starts from whatever the service reads now (either the kept file or the first-start
        ' text just written) and replaces only the connection fields.
        Dim Information = DBs.Services.DBSettingsService.GetDBConnectionInformation()
        ' The engine is VistaDB, and the location is the temp folder holding the copies, with
        ' empty credentials and Windows authentication.
        Information.CurrentEngine = DBs.Enums.DBProvider.VistaDB
        Information.Location = Folder
        Information.Password = String.Empty
        Information.UserName = String.Empty
        Information.AuthenticationMode = DBs.Enums.AuthenticationEnum.Windows
        ' Saving comes before the temp queries, so they run against the copies that the settings
        ' now name.
        DBs.Services.DBSettingsService.SaveDBConnectionInformation(Information)
        DBs.Services.DBSettingsService.RunTempQueries()
        ' The queries run a second time over the same copies, and the tests see the databases only
        ' after both calls have returned.
        DBs.Services.DBSettingsService.RunTempQueries()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Settings are undone first: the file written for a first start is deleted, or else the
        ' exact original text is put back.
        If _SettingsText Is Nothing Then IO.File.Delete(_SettingsFile) Else IO.File.WriteAllText(_SettingsFile, _SettingsText)
        ' Pooled VistaDB connections can keep the .dat files open, so the pools are cleared before
        ' the folder delete below.
        VistaDB.Provider.VistaDBConnection.ClearAllPools()
        ' The recursive delete removes every database copy and any export files the tests wrote
        ' into the folder.
        IO.Directory.Delete(Folder, True)
    End Sub

End Class

''' <summary>
''' 006's jobs through its services on the 007 databases. The web-service calls are not here.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part006LibTests
    Implements IClassFixture(Of Part006Databases)

    ''' <summary>
    ''' The fixture is shared by this class's tests, and only its Folder is used here, as the place
    ''' where export files are written.
    ''' </summary>
    Private ReadOnly _Databases As Part006Databases

    ''' <summary>
    ''' xUnit creates the IClassFixture once and passes the same instance to each test's class
    ''' instance.
    ''' </summary>
    Public Sub New(Databases As Part006Databases)
        _Databases = Databases
    End Sub

    ''' <summary>
    ''' What registration and the stock refresh leave behind: account 1001 in Amman, a domestic
    ''' waybill range and the default shipper in the address book.
    ''' </summary>
    Friend Shared Sub AddShipperAccountAndStock()
        ' The tests share one set of databases and run in any order, so this guard makes the
        ' helper add the account, range and shipper only on the first call.
        If AccountService.GetByNumberAccountRecord("1001") IsNot Nothing Then Return
        AccountService.SaveAccountRecord(New AccountRecord With {.Number = "1001", .Name = "Shipper", .Entity = "AMM", .CountryCode = "JO",
            .ExpShieldServices = "", .DomShieldServices = "", .ShieldAllExpShipmentsCurrency = "", .ShieldAllDomShipmentsCurrency = "",
            .IOSS = "", .TaxID = "", .ExpCODLimit = "", .DomCODLimit = "", .EORI = ""})
        ' This DOM range runs from 5000 to 5100 and starts at 5000, and later tests keep numbering
        ' from wherever earlier ones left it.
        WaybillRangeService.SaveWaybillRange(New WaybillRangeRecord With {.Product = "DOM", .FromWaybill = 5000, .CurrentWaybill = 5000, .ToWaybill = 5100, .LastUsed = Date.Now, .Ts = Date.Now})
        ' Default_Shpr and Is_Shipper make this the record that new waybills take as their
        ' shipper, as the first waybill test checks.
        Dim Shipper As New AddressBookRecord With {.Company_Name = "Shipper Co", .Address_Line_1 = "1 King St", .City = "Amman", .Country_Code = "JO",
                                                   .Tel_No = "065000000", .Shpr_Acct_No = "1001", .Default_Shpr = True, .Is_Shipper = True}
        ' There is one contact, marked as the default, and any error codes are joined into the
        ' assertion message.
        Dim Response = AddressBookService.SaveAddressBookRecord(Shipper, New List(Of DepartmentContactRecord) From {
            New DepartmentContactRecord With {.Dept_ContactName = "Sam", .Dept_ContactPhone = "065000001", .Dept_Default = True}})
        Assert.False(Response.HasErrors, String.Join(",", Response.ErrorCodes.Select(Function(E) E.Code)))
    End Sub

    ''' <summary>
    ''' A new pending domestic waybill from the default shipper to a receiver in Irbid.
    ''' </summary>
    Friend Shared Function NewDomesticWaybill() As WaybillRecord
        ' NewWaybillRecord already fills the shipper side, so only the product and receiver fields
        ' are set here.
        Dim Waybill = WaybillService.NewWaybillRecord()
        With Waybill
            .Product_Group = "DOM"
            .Product = "ONP"
            .Rcpt_Name = "Receiver Co"
            .Rcpt_Addr1 = "2 Main St"
            .Rcpt_City = "Irbid"
            .Rcpt_Country = "JO"
            .Rcpt_Phone1 = "027000000"
        End With
        Return Waybill
    End Function

    ''' <summary>
    ''' Error codes are joined with commas for assertion messages: codes A and B give "A,B", and no
    ''' errors give an empty string.
    ''' </summary>
    Private Shared Function Codes(Response As CTSLib.FunctionResponse) As String
        Return String.Join(",", Response.ErrorCodes.Select(Function(E) E.Code))
    End Function

    <Fact>
    Public Sub Waybill_IsSavedEditedDuplicatedAndDeleted()
        AddShipperAccountAndStock()
        Dim Waybill = NewDomesticWaybill()
        ' This shows that NewWaybillRecord took the default shipper added by
        ' AddShipperAccountAndStock.
        Assert.Equal("Shipper Co", Waybill.Shpr_Company)

        ' Saving sets Waybill_No and ID on the record passed in, and those are read back below.
        Dim Response = WaybillService.SaveWaybillRecord(Waybill)
        Assert.False(Response.HasErrors, Codes(Response))
        ' The range's next number and its remainder by 7 as a check digit.
        Dim Number As Long = CLng(Waybill.Waybill_No.Substring(0, Waybill.Waybill_No.Length - 1))
        ' Other tests may already have used numbers from the same range, so only the bounds are
        ' checked.
        Assert.InRange(Number, 5000L, 5100L)
        Assert.Equal(Waybill.Waybill_No, Number.ToString & (Number Mod 7).ToString)
        ' A freshly saved waybill is among those listed as pending.
        Assert.Contains(WaybillService.GetAllPendingWaybillRecords(), Function(W) W.ID = Waybill.ID)

        ' The record already has an ID, so saving it again is expected to update that waybill,
        ' which the read-back by ID confirms.
        Waybill.Rcpt_Ref = "PO-7"
        Assert.False(WaybillService.SaveWaybillRecord(Waybill).HasErrors)
        Assert.Equal("PO-7", WaybillService.GetByIDWaybillRecord(Waybill.ID).Rcpt_Ref)

        ' The copy takes the range's next number; xUnit runs one class's tests one at a time, so
        ' nothing else can take a number in between.
        Assert.False(WaybillService.DuplicateWaybillRecord(Waybill.ID).HasErrors)
        ' The expected number is built the same way as above: for example, if Number is 5003, then
        ' 5004 mod 7 = 6 gives "50046".
        Dim Copy = WaybillService.GetByWaybillNumberWaybillRecord((Number + 1).ToString & ((Number + 1) Mod 7).ToString)
        Assert.Equal("Receiver Co", Copy.Rcpt_Name)

        ' Both waybills go in one call, and each is then looked up by ID to confirm it is gone.
        WaybillService.DeleteWaybillRecords(New List(Of WaybillRecord) From {Waybill, Copy})
        Assert.Null(WaybillService.GetByIDWaybillRecord(Waybill.ID))
        Assert.Null(WaybillService.GetByIDWaybillRecord(Copy.ID))
    End Sub

    <Fact>
    Public Sub Waybill_WithoutReceiverName_IsRefused_OrKeptAsNew()
        AddShipperAccountAndStock()
        ' This is the same waybill as NewDomesticWaybill, but without Rcpt_Name and the phone.
        Dim Waybill = WaybillService.NewWaybillRecord()
        With Waybill
            .Product_Group = "DOM"
            .Product = "ONP"
            .Rcpt_Addr1 = "2 Main St"
            .Rcpt_City = "Irbid"
            .Rcpt_Country = "JO"
        End With

        ' A normal save is refused with ValueCannotBeEmpty naming "Consignee Name", and ID stays
        ' 0, so nothing was stored.
        Dim Response = WaybillService.SaveWaybillRecord(Waybill)
        Assert.Contains(Response.ErrorCodes, Function(E) E.Code = "ValueCannotBeEmpty" AndAlso E.Arguments(0) = "Consignee Name")
        Assert.Equal(0, Waybill.ID)

        ' AllowErrorState:=True stores the incomplete waybill, and its status is then read back as
        ' New.
        Assert.False(WaybillService.SaveWaybillRecord(Waybill, AllowErrorState:=True).HasErrors)
        ' Both sides are converted to Integer so that the enum value and the stored status compare
        ' as numbers.
        Assert.Equal(CInt(CTSLib.Enums.WaybillStatus.New), CInt(WaybillService.GetByIDWaybillRecord(Waybill.ID).Shpt_Status))
        WaybillService.DeleteWaybillRecord(Waybill)
    End Sub

    <Fact>
    Public Sub AddressBook_CompanyWithDepartmentsAndCategory_IsListedFlat_ThenDeletedContactByContact()
        ' The category is saved first so that it has an ID before the company links to it.
        Dim Category As New AddressBookCategoryRecord With {.Name = "Customers"}
        AddressBookService.SaveAddressBookCategoryRecord(Category)
        ' Country_Code is given as a country name here, and the save replaces it with the code
        ' "JO", as asserted below.
        Dim Company As New AddressBookRecord With {.Company_Name = "Petra Traders", .Address_Line_1 = "5 Hill Rd", .City = "Irbid", .Country_Code = "Jordan",
                                                   .Tel_No = "027111111", .Is_Consignee = True}
        ' There are two departments with one default, and the third argument links the company to
        ' the category.
        Dim Response = AddressBookService.SaveAddressBookRecord(Company, New List(Of DepartmentContactRecord) From {
            New DepartmentContactRecord With {.Dept_Name = "Sales", .Dept_ContactName = "Rana", .Dept_ContactPhone = "027111112", .Dept_Default = True},
            New DepartmentContactRecord With {.Dept_Name = "Accounts", .Dept_ContactName = "Omar", .Dept_ContactPhone = "027111113"}},
            New List(Of AddressBookCategoryRecord) From {Category})
        Assert.False(Response.HasErrors, Codes(Response))
        Assert.Equal("JO", Company.Country_Code)

        ' The selector gives one flat row per contact, all carrying the company's ID, so this
        ' company yields two rows.
        Dim Rows = AddressBookService.GetAllAddressBookSelectorRecords().FindAll(Function(R) R.ID = Company.ID)
        ' Row order is not asserted, so names are sorted before comparing.
        Assert.Equal({"Omar", "Rana"}, Rows.Select(Function(R) R.ContactName).OrderBy(Function(N) N))
        Assert.Equal({"Accounts", "Sales"}, ShipperDepartmentService.GetAll(Company.ID).Select(Function(D) D.Dept_Name).OrderBy(Function(N) N))
        ' Categories comes back through the third argument, while the contacts argument is passed
        ' Nothing.
        Dim Categories As List(Of AddressBookCategoryRecord) = Nothing
        AddressBookService.GetByIDAddressBookRecord(Company.ID, Nothing, Categories)
        Assert.Equal("Customers", Categories.Single.Name)

        ' The default contact goes only with the company's last one.
        Dim DefaultRow = Rows.Single(Function(R) R.DefaultDept)
        ' Deleting only the default row while another contact remains is refused.
        Assert.True(AddressBookService.DeleteAddressBookRecords(New List(Of AddressBookFlatRecord) From {DefaultRow}).HasErrors)
        ' The non-default rows go first; after that, the default row is the company's last
        ' contact.
        Assert.False(AddressBookService.DeleteAddressBookRecords(Rows.FindAll(Function(R) Not R.DefaultDept)).HasErrors)
        ' Now that it is the last contact, deleting the default row succeeds, and the company
        ' leaves the selector.
        Assert.False(AddressBookService.DeleteAddressBookRecords(New List(Of AddressBookFlatRecord) From {DefaultRow}).HasErrors)
        Assert.DoesNotContain(AddressBookService.GetAllAddressBookSelectorRecords(), Function(R) R.ID = Company.ID)

        ' The category is deleted after the company that linked to it has gone.
        AddressBookService.DeleteAddressBookCategoryRecord(Category)
        Assert.DoesNotContain(AddressBookService.GetAllAddressBookCategoryRecords(), Function(C) C.ID = Category.ID)
    End Sub

    <Fact>
    Public Sub Quotation_IsSavedUnderItsAccountReference_AndReadBackWithCountryNames()
        AddShipperAccountAndStock()
        Dim Quotation As New FullQuotationRecord(
            New QuoteHeaderRecord With {.AccountNumber = "1001", .EntryDateTime = Date.Now, .OriginCountry = "JO", .OriginCity = "Amman",
                                        .DestinationCountry = "AE", .DestinationCity = "Dubai", .ProductGroup = "EXP", .Services = "", .Comments = "Sample",
                                        .OriginPostCode = "", .OriginState = "", .DestinationPostCode = "", .DestinationState = "", .CODCurrency = "", .InsuranceCurrency = ""},
            New List(Of QuoteDetailRecord) From {New QuoteDetailRecord With {.ProductType = "PDX", .Pieces = 2, .WeightUnit = "KG", .GrossWeightValue = 3,
                                                                                .ChargeableWeightValue = 3, .RateValue = 25.5D, .RateCurrencyCode = "USD", .Dimensions = ""}})
        ' Save fills QuoteHeader.Reference and the header's ID, both of which are read back below.
        QuotesService.Save(Quotation)

        Dim Reference As String = Quotation.QuoteHeader.Reference
        ' "AMM" is the Entity that AddShipperAccountAndStock gave account 1001, so the reference
        ' starts with that entity and then the account number.
        Assert.StartsWith("AMM/1001/", Reference)
        ' The search is by field name and value, here AccountNumber equal to "1001".
        Assert.Contains(QuotesService.GetAll(New Elsazo.ClientApps.Lib.Framework.SearchOptions("AccountNumber", "1001")), Function(H) H.Reference = Reference)
        Dim Saved = QuotesService.GetOne(Reference)
        ' The header is read back with the full country name in place of the stored code "AE".
        Assert.Equal("United Arab Emirates", Saved.QuoteHeader.DestinationCountry)
        Assert.Equal(25.5D, Saved.QuoteDetails.Single.RateValue)
        ' The overload taking the header ID returns the same quotation as the lookup by reference.
        Assert.Equal(Reference, QuotesService.GetOne(Saved.QuoteHeader.ID).QuoteHeader.Reference)
    End Sub

    <Fact>
    Public Sub CommoditiesAndShipperReferences_AreSavedAndDeleted()
        Dim Commodity As New CommodityListRecord With {.Commodity_Name = "Spare parts"}
        LookupListsService.SaveCommodityRecord(Commodity)
        ' CommodityExists is given a new, unsaved record, so the match is by name alone.
        Assert.True(LookupListsService.CommodityExists(New CommodityListRecord With {.Commodity_Name = "Spare parts"}))
        ' The record to delete is fetched by its name, not taken from the instance that was saved.
        LookupListsService.DeleteCommodityRecord(LookupListsService.GetByCommodityCommodityRecord("Spare parts"))
        Assert.DoesNotContain(LookupListsService.GetAllCommodityListRecords(), Function(C) C.Commodity_Name = "Spare parts")

        Dim Reference As New ShipperReferenceRecord With {.Text = "REF-9"}
        LookupListsService.SaveShipperReferenceRecord(Reference)
        ' ShipperReferenceExists is given a new record with the same text, so the match is by
        ' text.
        Assert.True(LookupListsService.ShipperReferenceExists(New ShipperReferenceRecord With {.Text = "REF-9"}))
        ' Single also checks that saving created exactly one reference with this text.
        LookupListsService.DeleteShipperReferenceRecord(LookupListsService.GetAllShipperReferences().Single(Function(R) R.Text = "REF-9"))
        Assert.DoesNotContain(LookupListsService.GetAllShipperReferences(), Function(R) R.Text = "REF-9")
    End Sub

    ''' <summary>
    ''' As frmExportTemplateSetup saves a template and frmExportDataCallDialog runs it.
    ''' </summary>
    Private Function ExportWithTemplate(ExportType As Integer, ExportOption As CTSLib.Enums.ExportOption, FileName As String, IDs As List(Of Integer),
                                        ParamArray Columns As Tuple(Of Integer, String)()) As String
        ' Each column becomes a detail row whose FieldOrder is its index, so the first column gets
        ' 0 and the second gets 1, and the file goes into the fixture's folder.
        Dim Template As New FullExportTemplateRecord With {
            .Template = New ExportTemplateRecord With {.Name = FileName, .CreatedOn = Date.Now, .ExportTypeID = ExportType, .ExportOption = ExportOption,
                                                       .FileFullPath = IO.Path.Combine(_Databases.Folder, FileName)},
            .Details = Columns.Select(Function(C, I) New ExportTemplateDetailRecord With {.ExportFieldDefinitionID = C.Item1, .FieldOrder = I}).ToList}
        ExportService.SaveFullExportTemplate(Template)
        ' The template is reloaded by ID so that the export runs what was stored, and the tests
        ' expect each tuple's text as that column's header.
        ExportService.ExportData(IDs, ExportService.GetFullExportTemplate(Template.Template.ID), Columns.ToList)
        ' The path is returned so the test can open the written file.
        Return Template.Template.FileFullPath
    End Function

    <Fact>
    Public Sub Export_WritesTheTemplatesColumns_ToXlsxAndCsv()
        AddShipperAccountAndStock()
        Dim Waybill = WaybillService.NewWaybillRecord()
        With Waybill
            .Product_Group = "DOM" : .Product = "ONP" : .Rcpt_Name = "Export Receiver" : .Rcpt_Addr1 = "9 Sq" : .Rcpt_City = "Amman" : .Rcpt_Country = "JO"
        End With
        Assert.False(WaybillService.SaveWaybillRecord(Waybill).HasErrors)

        ' Export type 1 is run over one waybill's ID, and two columns are requested in this order.
        Dim Xlsx = ExportWithTemplate(1, CTSLib.Enums.ExportOption.Excel, "waybills.xlsx", New List(Of Integer) From {Waybill.ID},
                                      Tuple.Create(5, "City"), Tuple.Create(2, "Receiver"))
        Using Package As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(Xlsx))
            Dim Sheet = Package.Workbook.Worksheets(1)
            ' Row 1 holds the headers in template order, and row 2 holds the waybill's values.
            Assert.Equal({"City", "Receiver", "Amman", "Export Receiver"}, {Sheet.Cells(1, 1).Text, Sheet.Cells(1, 2).Text, Sheet.Cells(2, 1).Text, Sheet.Cells(2, 2).Text})
            ' The sheet ends at column 2, so only the template's columns were written.
            Assert.Equal(2, Sheet.Dimension.End.Column)
        End Using

        ' The shipper is found by account number, and its ID is the key for export type 2.
        Dim Shipper = AddressBookService.GetByAccountNumberAddressBookRecord("1001")
        Dim Csv = ExportWithTemplate(2, CTSLib.Enums.ExportOption.CSV, "addresses.csv", New List(Of Integer) From {Shipper.ID},
                                     Tuple.Create(38, "Company"), Tuple.Create(49, "Contact"))
        ' The CSV is a header line followed by one row, with the contact column holding the
        ' shipper's default contact.
        Assert.Equal({"Company,Contact", "Shipper Co,Sam"}, IO.File.ReadAllLines(Csv))
        ' Only the waybill is removed, because the shipper from AddShipperAccountAndStock stays
        ' for the other tests.
        WaybillService.DeleteWaybillRecord(Waybill)
    End Sub

    ''' <summary>
    ''' As frmOfflineStockRangeImport takes a request token pasted by the user.
    ''' </summary>
    <Fact>
    Public Sub OfflineStockToken_AddsAnExportRange_ThatNumbersTheNextWaybill()
        AddShipperAccountAndStock()
        ' The token is the Base64 form of a UTF-8 XML request with a key, a product group, a range
        ' and a ValidTo three days ahead.
        Dim Token As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(
            "<Request><Key>T-77</Key><ProductGroup>EXP</ProductGroup><FromWaybill>7000</FromWaybill><ToWaybill>7050</ToWaybill><ValidTo>" &
            Date.Today.AddDays(3).ToString("yyyy-MM-dd") & "</ValidTo></Request>"))
        ' Other EXP ranges may already exist, so the test compares against the count taken before
        ' the import.
        Dim Before = WaybillRangeService.GetByProductAvailableWaybillCount("EXP")

        Dim Request As OfflineRefreshStockRequestRecord = Nothing
        Dim Range As WaybillRangeRecord = Nothing
        ' On success, both Request and Range come back filled through the ByRef arguments.
        Assert.False(OfflineRefreshStockRequestsService.IsValidOfflineRefreshStockRequest(Token, Request, Range).HasErrors)
        ' Request.Token holds the key "T-77", which is not yet recorded, and after Add it is found
        ' by Exists.
        Assert.False(OfflineRefreshStockRequestsService.Exists(Request.Token))
        OfflineRefreshStockRequestsService.Add(Request)
        ' The test records the request and saves the range itself, in the same order as the import
        ' form.
        WaybillRangeService.SaveWaybillRange(Range)
        Assert.True(OfflineRefreshStockRequestsService.Exists("T-77"))
        ' The range from 7000 to 7050 adds 50 to the available count (7050 − 7000).
        Assert.Equal(Before + 50, WaybillRangeService.GetByProductAvailableWaybillCount("EXP"))

        Dim Waybill = WaybillService.NewWaybillRecord()
        With Waybill
            .Product_Group = "EXP" : .Product = "PDX" : .Rcpt_Name = "Gulf Co" : .Rcpt_Addr1 = "1 Creek Rd" : .Rcpt_City = "Dubai" : .Rcpt_Country = "AE"
        End With
        ' The save result is not checked here, because the test only looks at the number that the
        ' save assigns.
        WaybillService.SaveWaybillRecord(Waybill, AllowErrorState:=True)
        ' The waybill gets 7000 and then 7000 mod 7 = 0 as its check digit, so this range supplied
        ' the first EXP number.
        Assert.Equal("70000", Waybill.Waybill_No)
        ' Using one number leaves one fewer available.
        Assert.Equal(Before + 49, WaybillRangeService.GetByProductAvailableWaybillCount("EXP"))
        WaybillService.DeleteWaybillRecord(Waybill)
    End Sub

    <Fact>
    Public Sub OfflineStockToken_ThatHasExpired_IsRefused()
        ' ValidTo is today, so the token has no days left.
        Dim Token As String = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(
            "<Request><Key>T-78</Key><ProductGroup>DOM</ProductGroup><FromWaybill>1</FromWaybill><ToWaybill>2</ToWaybill><ValidTo>" &
            Date.Today.ToString("yyyy-MM-dd") & "</ValidTo></Request>"))
        Dim Request As OfflineRefreshStockRequestRecord = Nothing
        Dim Range As WaybillRangeRecord = Nothing

        ' A ValidTo of today already counts as expired, and the single error returned is
        ' RequestExpired.
        Assert.Equal("RequestExpired", OfflineRefreshStockRequestsService.IsValidOfflineRefreshStockRequest(Token, Request, Range).ErrorCodes.Single.Code)
        ' A refused token leaves Range as Nothing.
        Assert.Null(Range)
    End Sub

    ''' <summary>
    ''' Report names split on "_": one part is for everyone, two parts for that station, three
    ''' parts for that account.
    ''' </summary>
    <Fact>
    Public Sub ReportsList_TakesStationAndAccountForms_OnlyForTheirOwnStationAndAccount()
        ' Station and account are changed and saved, and the Finally block restores them so later
        ' tests see the original settings.
        Dim Settings = SettingsService.GetSettings
        Dim Station As String = Settings.Station_ID
        Dim Account As String = Settings.Customer_AcctNo
        ' The IDs are sorted ordinally: "AWBLaserA5" comes before "AWBLaser_DAM" because 'A'
        ' (0x41) is below '_' (0x5F), which in turn is below 'l' (0x6C) in "AWBLaserletter".
        Dim Listed = Function() String.Join(" ", ReportsService.GetReportsList(ReportsService.ReportCategory.WaybillForm).Select(Function(R) R.ID).OrderBy(Function(N) N, StringComparer.Ordinal))
        Try
            Settings.Station_ID = "DAM"
            Settings.Customer_AcctNo = ""
            SettingsService.SaveSettings(Settings)
            ' With station DAM and no account, the list is the one-part forms plus AWBLaser_DAM.
            Assert.Equal("AWBLaser AWBLaserA5 AWBLaser_DAM AWBLaserletter", Listed())

            Settings.Customer_AcctNo = "24000"
            SettingsService.SaveSettings(Settings)
            ' Account 24000 brings in the three-part form, even though its station part is not
            ' DAM.
            Assert.Equal("AWBLaser AWBLaserA5 AWBLaser_DAM AWBLaser_DXB_24000 AWBLaserletter", Listed())
            ' The quotations category lists one report.
            Assert.Equal("QuotationA4", ReportsService.GetReportsList(ReportsService.ReportCategory.Quotations).Single.ID)
        Finally
            Settings.Station_ID = Station
            Settings.Customer_AcctNo = Account
            SettingsService.SaveSettings(Settings)
        End Try
    End Sub

    <Fact>
    Public Sub Login_TakesTheSavedPassword_AndRefusesAnother()
        ' The user is saved as active and placed in group 1.
        UserService.SaveUserRecord(New UserRecord With {.User_Name = "Clerk", .User_Login = "clerk", .Password = "s3cret", .Active = True, .Group_ID = 1})

        ' Each of the three outcomes is checked: the right password, a wrong password, and an
        ' unknown login.
        Assert.Equal(CTSLib.Enums.LoginEnum.Success, UserService.PerformLogin("clerk", "s3cret"))
        Assert.Equal(CTSLib.Enums.LoginEnum.InvalidPassword, UserService.PerformLogin("clerk", "secret"))
        Assert.Equal(CTSLib.Enums.LoginEnum.InvalidUserName, UserService.PerformLogin("nobody", "s3cret"))
    End Sub

    <Fact>
    Public Sub UserGroup_IsAddedAndUpdated_WithItsPermissions()
        Dim Group As New UserGroupRecord With {.Group_Name = "Shipping", .Group_Description = "Waybills only"}
        ' Add sets Group.ID, which the reads below use, and saves one checked and one unchecked
        ' permission.
        UserGroupService.Add(Group, New List(Of UserGroupPermissionRecord) From {
            New UserGroupPermissionRecord With {.Permission_ID = 1, .Checked = True},
            New UserGroupPermissionRecord With {.Permission_ID = 2, .Checked = False}})

        Dim Saved As UserGroupRecord = Nothing
        Dim Permissions As List(Of UserGroupPermissionRecord) = Nothing
        ' GetOne fills both the group and its permissions through the ByRef arguments.
        UserGroupService.GetOne(Group.ID, Saved, Permissions)
        ' The unchecked permission is turned on before the update.
        Permissions.Find(Function(P) P.Permission_ID = 2).Checked = True
        Saved.Group_Description = "Waybills and stock"
        UserGroupService.Update(Saved, Permissions)

        UserGroupService.GetOne(Group.ID, Saved, Permissions)
        Assert.Equal("Waybills and stock", Saved.Group_Description)
        ' Both permissions come back checked, and the count stays two, so Update changed the
        ' existing rows without adding new ones.
        Assert.True(Permissions.All(Function(P) P.Checked))
        Assert.Equal(2, Permissions.Count)
    End Sub

    ''' <summary>
    ''' As frmMain_Load writes the logged-in user while its loaders run: the second writer of Main.dat waits for the first.
    ''' </summary>
    <Fact>
    Public Sub LoggedInUsers_SavedFromTwoThreadsAtOnce_AreBothSaved()
        ' Each task saves the same user 100 times under its own machine name.
        Dim Save = Sub(Machine As String)
                       For I As Integer = 1 To 100
                           LoggedInUsersService.Save(New LoggedInUserRecord With {.UserName = "admin", .MachineName = Machine})
                       Next
                   End Sub
        ' WaitAll rethrows any task's exception, so a save that fails under contention fails the
        ' test.
        Threading.Tasks.Task.WaitAll(Threading.Tasks.Task.Run(Sub() Save("PC-A")), Threading.Tasks.Task.Run(Sub() Save("PC-B")))
        ' Each machine appears once after 200 saves, so repeated saves for one machine keep a
        ' single row.
        Assert.Equal({"PC-A", "PC-B"}, LoggedInUsersService.GetAll(0).Select(Function(U) U.MachineName).OrderBy(Function(N) N))
    End Sub

    <Fact>
    Public Sub AddressBookImport_MergesANewRecordOfAKnownCompany_IntoItWithItsContacts()
        Dim Known As New AddressBookRecord With {.Company_Name = "Merge Traders", .Address_Line_1 = "1 Old Street", .Country_Code = "GB", .City = "London", .Tel_No = "0201"}
        ' The known company is saved with one contact.
        AddressBookService.SaveAddressBookRecord(Known, New List(Of DepartmentContactRecord) From {New DepartmentContactRecord With {.Dept_ContactName = "Ann", .Dept_ContactPhone = "1"}})

        ' As frmImportAddressBookProgress saves each imported row.
        Dim Imported As New AddressBookRecord With {.Company_Name = "Merge Traders", .Address_Line_1 = "2 New Street", .Country_Code = "GB", .City = "London", .Tel_No = "0202"}
        ' The imported row has the same company name, and the trailing arguments match what the
        ' import passes for each row.
        Dim Response = AddressBookService.SaveAddressBookRecord(Imported, New List(Of DepartmentContactRecord) From {New DepartmentContactRecord With {.Dept_ContactName = "Bob", .Dept_ContactPhone = "2", .Dept_Default = True}}, Nothing, True, 0)

        Assert.False(Response.HasErrors)
        ' ID stays 0 because the row was merged into the known company instead of being stored as
        ' a new record.
        Assert.Equal(0, Imported.ID)
        Dim Contacts As List(Of DepartmentContactRecord) = Nothing
        ' The known record takes the imported address and keeps the contacts from both saves.
        Assert.Equal("2 New Street", AddressBookService.GetByIDAddressBookRecord(Known.ID, Contacts).Address_Line_1)
        Assert.Equal({"Ann", "Bob"}, Contacts.Select(Function(C) C.Dept_ContactName).OrderBy(Function(N) N))
    End Sub

    ''' <summary>
    ''' As frmUsersAddEdit saves a user whose login was changed.
    ''' </summary>
    <Fact>
    Public Sub User_WithAChangedLogin_IsSaved_AndLogsInUnderTheNewOne()
        Dim User As New UserRecord With {.User_Name = "Packer", .User_Login = "packer", .Password = "pw1", .Active = True, .Group_ID = 1}
        UserService.SaveUserRecord(User)
        User.User_Login = "packer2"
        ' The second save has the user's ID, so it changes the existing user's login.
        UserService.SaveUserRecord(User)

        ' The login works under the new name with the unchanged password.
        Assert.Equal(CTSLib.Enums.LoginEnum.Success, UserService.PerformLogin("packer2", "pw1"))
    End Sub

    <Fact>
    Public Sub AddressBook_CompanySavedAgainWithItsCategory_KeepsOneLink()
        Dim Category As New AddressBookCategoryRecord With {.Name = "Suppliers"}
        AddressBookService.SaveAddressBookCategoryRecord(Category)
        Dim Company As New AddressBookRecord With {.Company_Name = "Aqaba Supplies", .Address_Line_1 = "3 Port Rd", .City = "Irbid", .Country_Code = "JO", .Tel_No = "032000000"}
        Dim Contacts As New List(Of DepartmentContactRecord) From {New DepartmentContactRecord With {.Dept_ContactName = "Lina", .Dept_ContactPhone = "032000001", .Dept_Default = True}}
        ' The company is saved once and linked to the category.
        Assert.False(AddressBookService.SaveAddressBookRecord(Company, Contacts, New List(Of AddressBookCategoryRecord) From {Category}).HasErrors)

        Dim Categories As New List(Of AddressBookCategoryRecord)
        ' GetByIDAddressBookRecord refills both lists, which are then passed straight back to the
        ' save.
        Dim Saved = AddressBookService.GetByIDAddressBookRecord(Company.ID, Contacts, Categories)
        Saved.Tel_No = "032000009"
        ' The second save passes the same category again.
        Assert.False(AddressBookService.SaveAddressBookRecord(Saved, Contacts, Categories).HasErrors)

        ' Single confirms that saving again kept one link instead of adding a second.
        Assert.Equal("Suppliers", AddressBookService.GetByAddressBookIDCategoryRecords(Company.ID).Single.Name)
    End Sub

    <Fact>
    Public Sub AddressBook_DefaultShipperRefusedForItsCountry_LeavesTheDefaultShipper()
        AddShipperAccountAndStock()
        ' A GB company asks to be the default shipper, while the account added above is in JO.
        Dim Foreign As New AddressBookRecord With {.Company_Name = "Thames Co", .Address_Line_1 = "1 Strand", .City = "London", .Country_Code = "GB", .Tel_No = "0203", .Default_Shpr = True}
        Dim Response = AddressBookService.SaveAddressBookRecord(Foreign, New List(Of DepartmentContactRecord) From {
            New DepartmentContactRecord With {.Dept_ContactName = "Tom", .Dept_ContactPhone = "3", .Dept_Default = True}})

        ' The save is refused with CannotSetAsDefaultShipper as its only error.
        Assert.Equal("CannotSetAsDefaultShipper", Response.ErrorCodes.Single.Code)
        ' The default shipper is still the one added by AddShipperAccountAndStock.
        Assert.Equal("Shipper Co", AddressBookService.GetDefaultShipper(Nothing, Nothing).Company_Name)
    End Sub

End Class
