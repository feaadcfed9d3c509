''' <summary>
''' The main window's import, scan-to-print, manifest-to-file and shipment log jobs, through 006's
''' services as 011's forms call them (frmImportWaybillsProgress, frmScanToPrint,
''' frmManifestingCallDialog, frmSearchShipmentLogCallDialog, frmMain's clear of the log).
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011ShipmentLogTests
    Implements IClassFixture(Of Part006Databases)

    Public Sub New(Databases As Part006Databases)
        ' xUnit builds a new instance of this class for each Fact, so the shipper account and
        ' stock setup runs before every test here.
        Part006LibTests.AddShipperAccountAndStock()
    End Sub

    ''' <summary>A waybill to a Jordanian receiver, saved as an imported row is.</summary>
    Private Shared Function SaveWaybill(Reference As String, City As String) As WaybillRecord
        Dim Waybill = WaybillService.NewWaybillRecord(True)
        With Waybill
            .Waybill_Ref = Reference
            .Product_Group = "DOM"
            .Product = "ONP"
            .Rcpt_Name = "Omar"
            .Rcpt_Co_Dept = "Blue Sea"
            .Rcpt_Addr1 = "5 Harbour Rd"
            .Rcpt_City = City
            .Rcpt_Country = "JO"
            .Rcpt_Phone1 = "0790000001"
            .Description_Of_Goods = "Books"
        End With
        ' The same object is returned after the save, and the first test reads Validation_Error
        ' and Shpt_Status from it, so this save must set them on the record it is given.
        WaybillService.SaveWaybillRecord(Waybill, True, False, False, False)
        Return Waybill
    End Function

    <Fact>
    Public Sub ImportedCityNotInTheDirectory_IsKeptWithItsError_UntilTheSavedCorrectionFixesTheNextImport()
        Dim Waybill = SaveWaybill("IMP-1", "Akaba")
        ' Akaba is not in the city directory, so the save keeps the row as New and records an
        ' INVALIDCITYNAME error. ToUpper lets the match ignore the message's casing.
        Assert.Contains("INVALIDCITYNAME", Waybill.Validation_Error.ToUpper)
        Assert.Equal(CTSLib.Enums.WaybillStatus.New, CType(Waybill.Shpt_Status, CTSLib.Enums.WaybillStatus))
        ' No correction exists yet, which shows that the later lookup finds only the one saved
        ' below.
        Assert.Null(CityCorrectionService.GetOne("JO", "Akaba"))

        ' The cities correction form with "add to directory": the user's choice is kept.
        CityCorrectionService.Save(New List(Of CityCorrection) From {
            New CityCorrection With {.CountryCode = "JO", .InvalidCityName = "Akaba", .ValidCityName = "Irbid", .Type = CTSLib.Enums.CityCorrectionType.UserDefined}})

        Dim Next_ = SaveWaybill("IMP-2", "Akaba")
        ' If the correction above had not been saved, GetOne would give Nothing and the next line
        ' would throw.
        Dim Correction = CityCorrectionService.GetOne(Next_.Rcpt_Country, Next_.Rcpt_City)
        Next_.Rcpt_City = Correction.ValidCityName
        ' After Akaba is replaced with Irbid, the same save now passes validation and moves the
        ' row to ValidButPending.
        WaybillService.SaveWaybillRecord(Next_, True, False, False, False)
        Assert.Equal(CTSLib.Enums.WaybillStatus.ValidButPending, CType(WaybillService.GetByIDWaybillRecord(Next_.ID).Shpt_Status, CTSLib.Enums.WaybillStatus))
        WaybillService.DeleteWaybillRecords(New List(Of WaybillRecord) From {Waybill, Next_})
    End Sub

    <Fact>
    Public Sub ScannedOrder_BuildsTheWaybillThroughTheSavedScanTemplate_AndItsKeyIsFoundAgain()
        ' The keys are waybill field names and the values are Orders column names. Fields with no
        ' entry get "(none)" as their source below.
        Dim Columns As New Dictionary(Of String, String) From {{"Waybill_Ref", "OrderNo"}, {"Rcpt_Name", "Name"}, {"Rcpt_Co_Dept", "Company"}, {"Rcpt_Addr1", "Address"},
            {"Rcpt_City", "City"}, {"Rcpt_Country", "Country"}, {"Rcpt_Phone1", "Phone"}, {"Description_Of_Goods", "Goods"}, {"No_of_Pieces", "Pieces"}}
        ' Import type 1 here matches ImportType = 1 on the template and the GetTemplates(1, True)
        ' lookup. Each field definition becomes a detail row carrying its validator and mapper
        ' class names.
        Dim Details = ImportingService.GetImportFieldsDefinitions(1).ConvertAll(Function(Field) New TemplateDetailRecord With {
            .FieldID = Field.ID, .FieldName = Field.FieldName, .FieldCategoryID = Field.FieldCategoryID, .DisplayName = Field.FieldName,
            .SourceFieldName = If(Columns.ContainsKey(Field.FieldName), Columns(Field.FieldName), "(none)"), .RelatedFieldsIDs = Field.RelatedFieldsIDs,
            .ValidatorClassName = Field.ValidatorClassName, .DataMapperClassName = Field.DataMapperClassName})
        ImportingService.SaveTemplate(New TemplateRecord With {.Name = "Web orders", .ImportType = 1, .DataSourceType = 5, .FileName = "Orders", .SourceTableName = "Orders", .HasHeader = True, .IsScanToPrint = True},
                                      Details, New List(Of TemplateConditionRecord) From {New TemplateConditionRecord With {.FieldName = "OrderNo", .DataType = "TEXT"}})
        ' The template is read back by its ID, so BuildWaybill gets the stored template with its
        ' details. Single fails if more than one template is named "Web orders".
        Dim Template = ImportingService.GetTemplate(ImportingService.GetTemplates(1, True).Single(Function(Record) Record.Name = "Web orders").ID)
        Dim Orders As New DataTable
        ' Every column is added untyped, so Pieces arrives as the text "2". The assertion that
        ' expects 2 pieces therefore depends on BuildWaybill converting it.
        For Each Column In {"OrderNo", "Name", "Company", "Address", "City", "Country", "Phone", "Goods", "Pieces"}
            Orders.Columns.Add(Column)
        Next
        Orders.Rows.Add("SO-501", "Hala", "Olive Co", "8 Garden St", "Amman", "JO", "0790000011", "Shoes", "2")

        Dim Waybill = WaybillService.BuildWaybill(Orders.Rows(0), Template)
        ' The key is set to the scanned order number. It is the value the search below looks the
        ' waybill up by.
        Waybill.ScanToPrintKey = "SO-501"
        WaybillService.SaveWaybillRecord(Waybill, True, False, False, False)

        Dim Saved = WaybillService.SearchWaybillRecords(New Elsazo.ClientApps.Lib.Framework.SearchOptions("ScanToPrintKey", "SO-501")).Single
        ' Orders has no column for Shpr_Acct_No, so the expected 1001 is not taken from the row.
        Assert.Equal({"SO-501", "Hala", "Olive Co", "Amman", "Shoes", "1001"}, {Saved.Waybill_Ref, Saved.Rcpt_Name, Saved.Rcpt_Co_Dept, Saved.Rcpt_City, Saved.Description_Of_Goods, Saved.Shpr_Acct_No})
        Assert.Equal(2, Saved.No_of_Pieces)
        Assert.Equal(CTSLib.Enums.WaybillStatus.ValidButPending, CType(Saved.Shpt_Status, CTSLib.Enums.WaybillStatus))
        WaybillService.DeleteWaybillRecord(Saved)
    End Sub

    <Fact>
    Public Sub ManifestToFile_WritesTheWaybillsIntoTheDocument_AndRefusesThemASecondTime()
        Dim Waybills As New List(Of WaybillRecord) From {SaveWaybill("MF-1", "Amman"), SaveWaybill("MF-2", "Irbid")}
        ' This is a second list holding the same records, kept for the repeat manifest attempt at
        ' the end.
        Dim Again As New List(Of WaybillRecord)(Waybills)

        ' The manifest comes back as XML text. It is parsed so its Waybill_No elements can be
        ' compared.
        Dim Document = XDocument.Parse(WaybillService.ManifestWaybillsToFile(Waybills))

        ' The newest manifest is taken to be the one with the highest ID.
        Dim Manifest = ManifestingService.GetAll().OrderBy(Function(Record) Record.ID).Last
        Assert.True(Manifest.IsManifestToFile)
        ' Elements are matched by local name, so any namespace is ignored. Their order must follow
        ' the order of the list.
        Assert.Equal(Waybills.Select(Function(Record) Record.Waybill_No), Document.Descendants.Where(Function(Element) Element.Name.LocalName = "Waybill_No").Select(Function(Element) Element.Value))
        Assert.All(Waybills.Select(Function(Record) WaybillService.GetByIDWaybillRecord(Record.ID)), Sub(Record)
                                                                                                        Assert.Equal(Manifest.ID, Record.Manifest_ID)
                                                                                                        Assert.Equal(CTSLib.Enums.WaybillStatus.Manifested, CType(Record.Shpt_Status, CTSLib.Enums.WaybillStatus))
                                                                                                    End Sub)
        ' Both waybills are already Manifested, so manifesting them again raises a
        ' ValidationException.
        Assert.Throws(Of CTSLib.ValidationException)(Function() WaybillService.ManifestWaybillsToFile(Again))
    End Sub

    <Fact>
    Public Sub ShipmentLog_ListsTheDaysManifestedWaybills_AndClearingThePeriodDeletesThem()
        Dim Waybills As New List(Of WaybillRecord) From {SaveWaybill("LOG-1", "Amman"), SaveWaybill("LOG-2", "Irbid")}
        ' This waybill is saved but never manifested. It is the control case for the log and the
        ' clear.
        Dim Pending = SaveWaybill("LOG-3", "Amman")
        WaybillService.ManifestWaybillsToFile(Waybills)

        ' Date.Now, not Date.Today, is used as the end so that records shipped earlier today fall
        ' inside the range. The LOG- prefix filter drops any other rows in the shared databases.
        Dim Log = WaybillService.GetByDateRangeShippedWaybillRecords(Date.Today.AddDays(-3), Date.Now)
        Assert.Equal({"LOG-1", "LOG-2"}, Log.Select(Function(Record) Record.Waybill_Ref).Where(Function(Reference) Reference.StartsWith("LOG-")))
        ' A range ending yesterday leaves out both waybills manifested today, which shows the
        ' range is applied to their dates.
        Assert.DoesNotContain(WaybillService.GetByDateRangeShippedWaybillRecords(Date.Today.AddDays(-3), Date.Today.AddDays(-1)), Function(Record) Record.Waybill_Ref.StartsWith("LOG-"))

        ' The call returns the shipped records left after the delete. None of them should be dated
        ' today or later.
        Dim Remaining = WaybillService.DeleteByDateRangeShippedWaybillRecords(Date.Today.AddDays(-3), Date.Now)
        Assert.Empty(Remaining.Where(Function(Record) Record.Ship_Date >= Date.Today))
        Assert.Null(WaybillService.GetByIDWaybillRecord(Waybills(0).ID))
        ' The pending waybill was never shipped, so clearing the period leaves it in place.
        Assert.NotNull(WaybillService.GetByIDWaybillRecord(Pending.ID))
        WaybillService.DeleteWaybillRecord(Pending)
    End Sub

End Class
