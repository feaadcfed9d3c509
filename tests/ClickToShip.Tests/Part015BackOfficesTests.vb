''' <summary>
''' The desktop program's jobs that the web services answer from the other back offices (Alerting,
''' Core, ExpAcc, Dispatch, Content) and the SYSDATA database, through 006's own calls against the
''' running service, started as in Part015WebServicesTests.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part015BackOfficesTests
    Implements IClassFixture(Of Part006Databases), IClassFixture(Of Part015WebServices)

    Private ReadOnly _Host As Part015WebServices

    ''' <summary>
    ''' The installation registered as a first start does it: the default account is not on file
    ''' yet, so the registration adds it, with its settings from the back offices.
    ''' </summary>
    Public Sub New(Databases As Part006Databases, Host As Part015WebServices)
        _Host = Host
        ' The settings of this class's databases, not those another class left in the program's cache.
        Using DB As New DBs.DBMain
            SettingsService.SaveSettings(DB.DB.SelectAll(Of SystemSettingRecord).Single)
        End Using
        If SettingsService.GetSettings.Registration_GUID Is Nothing Then
            Dim Response = Part015WebServicesTests.Register("4321", "rana@cedar.example")
            Assert.False(Response.HasErrors, String.Join(",", Response.ErrorCodes.Select(Function(o) o.Code)))
        End If
    End Sub

    Private Shared Function Value(Record As XElement, Member As String) As String
        Dim Field = Record.Elements.FirstOrDefault(Function(o) o.Name.LocalName = Member)
        Return If(Field Is Nothing, Nothing, Field.Value)
    End Function

    ''' <summary>
    ''' A domestic waybill to Irbid that passes validation, from the registered account's stock.
    ''' </summary>
    Private Shared Function PendingWaybill() As WaybillRecord
        Assert.Empty(WaybillRangeService.FillWaybillRanges("DOM").ErrorCodes)
        If Not AddressBookService.GetAllAddressBookSelectorRecords().Exists(Function(o) o.CompanyName = "Cedar Shipping") Then
            Dim Shipper As New AddressBookRecord With {.Company_Name = "Cedar Shipping", .Address_Line_1 = "1 Rainbow Street", .City = "Amman", .Country_Code = "JO",
                                                       .Tel_No = "065000000", .Shpr_Acct_No = "100200", .Default_Shpr = True, .Is_Shipper = True}
            Assert.False(AddressBookService.SaveAddressBookRecord(Shipper, New List(Of DepartmentContactRecord) From {
                New DepartmentContactRecord With {.Dept_ContactName = "Rana", .Dept_ContactPhone = "065000001", .Dept_Default = True}}).HasErrors)
        End If
        Dim Waybill = Part006LibTests.NewDomesticWaybill()
        Dim Response = WaybillService.SaveWaybillRecord(Waybill)
        Assert.False(Response.HasErrors, String.Join(",", Response.ErrorCodes.Select(Function(o) o.Code)))
        Return Waybill
    End Function

    <Fact>
    Public Sub Accounts_AreAddedWithTheBackOfficesDetails_AndRefreshed()
        ' The default account, added by the registration.
        Dim DefaultAccount = AccountService.GetByNumberAccountRecord("100200")
        Assert.Equal("AMM", DefaultAccount.Entity)
        Assert.True(DefaultAccount.EXP_ASCC)
        Assert.Equal("JO-7731", DefaultAccount.TaxID)

        Assert.False(AccountService.RegisterAccount("100300", "8765", "Harbour Books", "JO").HasErrors)
        Assert.Equal(2, AccountService.GetByNumberAccountRecord("100300").RangeTypeEXP)

        ' With SHIELD on here, the accounts' shield services come too.
        SettingsService.EnableShield(New ShieldBusinessAmountsRanges)
        AccountService.UpdateRegisteredAccountsInformation()

        ' The COD limits and shield services of the account's customer (100300 has none).
        Dim Refreshed = AccountService.GetByNumberAccountRecord("100200")
        Assert.Equal("1500", Refreshed.ExpCODLimit)
        Assert.Equal("500", Refreshed.DomCODLimit)
        Assert.Equal("PPX,PDX", Refreshed.ExpShieldServices)
        Assert.True(Refreshed.IsShieldAllExpShipmentsEnabled)
        Assert.Equal(300.0F, Refreshed.ShieldAllExpShipmentsAmount)
        Assert.Equal("USD", Refreshed.ShieldAllExpShipmentsCurrency)
        Assert.Equal("", AccountService.GetByNumberAccountRecord("100300").ExpShieldServices)
        Assert.False(Refreshed.AllowManualAWBNumberEntry)
        Assert.True(String.IsNullOrEmpty(AccountService.GetByNumberAccountRecord("100300").ExpCODLimit))
        Assert.NotEqual(Date.MinValue, SettingsService.GetSettings.LastAccountDetailsRefresh)
    End Sub

    <Fact>
    Public Sub CustomerProductsServicesLocalSettings_AreTheAccountsOwn_AndSavedHere()
        LookupListsService.GetCustomerProductsServicesLocalSettings()

        ' The customer's own export products, and the domestic ones its entity serves.
        Assert.Equal({"EXP PDX", "EXP PPX", "DOM ONP"}, LookupListsService.GetAllProducts().Select(Function(o) o.ProductGroup_Code & " " & o.Product_Code).OrderByDescending(Function(o) o.Substring(0, 3)).ThenBy(Function(o) o))
        ' The customer's own export services; domestic ones customers may not see are left out.
        Dim Services As List(Of ServiceRecord)
        Using DB As New DBs.DBLocal(False)
            Services = DB.DB.SelectAll(Of ServiceRecord)()
        End Using
        Assert.Equal({"CODS", "INSR", "SHIELD"}, Services.Where(Function(o) o.Product_Group = "EXP").Select(Function(o) o.Service).OrderBy(Function(o) o))
        Assert.Equal({"CODS"}, Services.Where(Function(o) o.Product_Group = "DOM").Select(Function(o) o.Service))
        Dim LocalSettings = SettingsService.GetLocalSettings()
        Assert.Equal(5000, LocalSettings.ExpDimensionalFactor)
        Assert.Equal(4000, LocalSettings.DOMDimensionalFactor)
        Assert.Equal("16:30", LocalSettings.CutoffTime)
        Dim Settings = SettingsService.GetSettings()
        Assert.Equal("KG", Settings.EntityDefaultWeightUnit)
        ' SHIELD among the services brings the entity's amounts.
        Assert.True(Settings.ShieldEnabled)
        Assert.Equal({100.0F, 25000.0F, 20.0F, 2000.0F}, {Settings.ShieldExpMinValue, Settings.ShieldExpMaxValue, Settings.ShieldDomMinValue, Settings.ShieldDomMaxValue})
        ' The customer's switches.
        Assert.True(Settings.EnableAutoManifestingAfterPrinting)
        Assert.False(Settings.ShowReceiverPhonesOnLabels)
        Assert.Equal(250, Settings.MaxDomInStock)
        ' The entity's own export limit in its country's currency; the domestic one is the default, in dollars.
        Assert.Equal("UP TO - JOD JD250 PER SHIPMENT", Settings.LimitationOfLiabilityEXP)
        Assert.Equal("UP TO - USD $50 PER SHIPMENT", Settings.LimitationOfLiabilityDOM)
        Assert.True(LookupListsService.GetCompanyProductTypeRecord("AMM", "EXP", "PPX").Dutiable)
    End Sub

    <Fact>
    Public Sub Schemes_ReplaceTheLocalOnes()
        SchemesService.GetSchemes()

        Using DB As New DBs.DBMain(False)
            Dim Schemes = DB.DB.SelectAll(Of SchemeRecord)()
            Assert.Equal({"Domestic stock", "Express stock"}, Schemes.Select(Function(o) o.SchemeName).OrderBy(Function(o) o))
            Dim Properties = DB.DB.SelectAll(Of SchemesPropertyRecord)()
            Assert.Equal("__IN|MOD|7", Properties.Single(Function(o) o.SchemeID = Schemes.Single(Function(s) s.SchemeName = "Express stock").ID).PropertyValue)
        End Using
    End Sub

    <Fact>
    Public Sub CurrencyRatesCountriesAndCityVariations_ComeFromSysData()
        ' Today's rates where any of the codes has one; the day before only when none has.
        Dim Rate = Function(Code As String) LookupListsService.GetCurrenciesRates(New Elsazo.ClientApps.Lib.Framework.SearchOptions("Code", Code)).Single.Rate
        LookupListsService.UpdateCurrencyRates(Date.Today, New List(Of String) From {"JOD", "GBP"})
        Assert.Equal(0.709, Rate("JOD"), 4)
        Assert.Equal(1.0, Rate("GBP"), 4)
        LookupListsService.UpdateCurrencyRates(Date.Today, New List(Of String) From {"GBP"})
        Assert.Equal(0.7912, Rate("GBP"), 4)

        LookupListsService.UpdateCountriesCodes()
        Dim Jordan = LookupListsService.GetCountryCode("JOR")
        Assert.Equal("JO", Jordan.Code)
        Assert.Equal(962S, Jordan.InternationalCallingPrefix)
        Assert.Equal(5, LookupListsService.GetAllCountriesCodes().Count)

        ' The spellings of type 1 only, a page at a time in country order.
        Assert.Equal(5, CityCorrectionService.GetCitiesVariationsCount())
        Dim FirstPage = CityCorrectionService.GetCitiesVariations(0, 2)
        Dim Rest = CityCorrectionService.GetCitiesVariations(2, 10)
        Assert.Equal("AE Dubay Dubai", FirstPage.Select(Function(o) o.CountryCode & " " & o.InvalidCityName & " " & o.ValidCityName).First)
        ' The order within a country is the database's own, so the pages are checked for size and type only.
        Assert.Equal({2, 3}, {FirstPage.Count, Rest.Count})
        Assert.Subset(New HashSet(Of String) From {"Amaan", "Aman", "Dubay", "Irbed", "Riad"}, FirstPage.Concat(Rest).Select(Function(o) o.InvalidCityName).ToHashSet())
    End Sub

    <Fact>
    Public Sub EntityAndAccountSettings_AreTheBackOfficesOwn()
        Assert.True(LookupListsService.IsAllowedCodCurrencyForEntity("AMM", "JOD", CTSLib.Enums.AllowedForTypeEnum.Origin))
        Assert.False(LookupListsService.IsAllowedCodCurrencyForEntity("AMM", "AED", CTSLib.Enums.AllowedForTypeEnum.Origin))
        Assert.True(LookupListsService.IsAllowedCodCurrencyForEntity("AMM", "AED", CTSLib.Enums.AllowedForTypeEnum.Destination))

        ' The country's own validation switch, else the default one.
        Dim Britain = LookupListsService.GetEORICountryCodes("GB")
        Assert.True(Britain.IsValidationActive)
        Assert.Contains("FR", Britain.CountryCodes)
        Assert.False(LookupListsService.GetEORICountryCodes("FR").IsValidationActive)

        ' The factor for the product type, else the account's one for the group.
        Dim Factors As New List(Of CustomerAccountWeightFactor) From {
            New CustomerAccountWeightFactor With {.AccountNumber = "100200", .AccountEntity = "AMM", .ProductGroup = "EXP", .ProductType = "PPX"},
            New CustomerAccountWeightFactor With {.AccountNumber = "100200", .AccountEntity = "AMM", .ProductGroup = "EXP", .ProductType = "PDX"}}
        AccountService.GetCustomerAccountsWeightFactors(Factors)
        Assert.Equal({4000, 4500}, Factors.Select(Function(o) CInt(o.WeightFactor)))
    End Sub

    <Fact>
    Public Sub NonServiceableCities_AreTheDispatchBackOfficesOnes()
        Dim Cities = CTSLib.NonServiceableCitiesService.SearchNonServicableCitiesCollection(New List(Of String) From {"JO", "AE"})

        Assert.Equal({"AE Liwa", "JO Azraq", "JO Ruwaished"}, Cities.Select(Function(o) o.CountryCode & " " & o.City).OrderBy(Function(o) o))
        Assert.All(Cities, Sub(o) Assert.False(o.Active))
    End Sub

    <Fact>
    Public Sub AccountsStockRanges_TakeEachGroupsNewestUntouchedActiveRange()
        Dim Account = AccountService.GetByNumberAccountRecord("100200")
        Account.RangeTypeEXP = CTSLib.Enums.RangeTypeOptions.Stock
        AccountService.SaveAccountRecord(Account)

        CTSLib.AccountRangeService.RefreshAccountsStockRanges()

        Dim Ranges = CTSLib.AccountRangeService.GetAll(New Elsazo.ClientApps.Lib.Framework.SearchOptions("AccountID", Account.ID), Nothing)
        ' Export: range 72 is newer but partly used; domestic: range 74 is newer but inactive.
        Assert.Equal({"DOM 73 31000000-31000199", "EXP 71 30000000-30000499"},
                     Ranges.Select(Function(o) o.ProductGroup & " " & o.ID & " " & o.FromWaybill & "-" & o.ToWaybill).OrderBy(Function(o) o))
        Assert.All(Ranges, Sub(o) Assert.Equal(o.FromWaybill, o.CurrentWaybill))
    End Sub

    <Fact>
    Public Sub News_AreTheNewestArticlesOfTheClientsSubcategories()
        Dim News = NewsService.GetNews()

        Assert.Equal({"Holiday schedule", "Customs update", "New pickup slots in Amman"}, News.Select(Function(o) o.Title))
        Assert.EndsWith("id=0c5d1f8e-7a43-4b53-9e52-1a0f7a3c1002", News(0).Hyperlink)
    End Sub

    <Fact>
    Public Sub Manifest_IsStoredByTheBackOffice_UnderTheAccountsEntity()
        Dim Waybill = PendingWaybill()
        Dim Waybills As New List(Of WaybillRecord) From {Waybill}

        WaybillService.ManifestWaybills(Waybills)

        Assert.Equal(CInt(CTSLib.Enums.WaybillStatus.Manifested), CInt(WaybillService.GetByIDWaybillRecord(Waybill.ID).Shpt_Status))
        Dim Stored = _Host.WaitForRecord("Waybills", Function(o) Value(o, "Waybill_No") = Waybill.Waybill_No)
        Assert.NotNull(Stored)
        Assert.Equal("AMM", Value(Stored, "Origin_Entity"))
        Assert.Equal("Irbid", Value(Stored, "Rcpt_City"))
    End Sub

    <Fact>
    Public Sub Pickup_IsSubmittedAndCancelled_AndOneAfterTheCutOffIsRefused()
        Dim Waybill = PendingWaybill()
        ' The next working day in Amman (Sunday to Thursday).
        Dim Day = Date.Today.AddDays(1)
        Do While Day.DayOfWeek = DayOfWeek.Friday OrElse Day.DayOfWeek = DayOfWeek.Saturday
            Day = Day.AddDays(1)
        Loop
        Dim Pickup = PickupService.NewPickupRecord()
        With Pickup
            .Pickup_Company = "Cedar Trading"
            .Pickup_Contact = "Rana"
            .Pickup_Address1 = "1 Rainbow Street"
            .Pickup_City = "Amman"
            .Pickup_Country = "JO"
            .Pickup_Zip = ""
            .Pickup_State = ""
            .Pickup_Phone = "065000001"
            .acct_no = "100200"
            .Pickup_Date = Day
            .Pickup_Time = Day.AddHours(16).AddMinutes(30)
            .Closure_Time = Day.AddHours(17)
        End With

        ' Amman's pickups are cut off at 16:00.
        Dim Late = PickupService.SubmitPickupRequest(Pickup, "Van", New List(Of WaybillRecord) From {Waybill})
        Assert.Equal({"ReadyTimeGreaterThanCutOffTime"}, Late.ErrorCodes.Select(Function(o) o.Code))

        Pickup.Pickup_Time = Day.AddHours(10)
        Dim Response = PickupService.SubmitPickupRequest(Pickup, "Van", New List(Of WaybillRecord) From {Waybill})
        Assert.False(Response.HasErrors, String.Join(",", Response.ErrorCodes.Select(Function(o) o.Code)))
        Assert.NotEqual(Guid.Empty, Pickup.CollectionGUID)
        Dim Booked = _Host.WaitForRecord("Pickups", Function(o) Value(o, "___Pickup_CollectionGUID") = Pickup.CollectionGUID.ToString)
        Assert.NotNull(Booked)
        Assert.Equal(Pickup.Collection_Reference, Value(Booked, "CollectionRef"))
        Assert.Equal(Pickup.ID, WaybillService.GetByIDWaybillRecord(Waybill.ID).Pickup_ID)

        PickupService.CancelPickupRecord(Pickup)

        Assert.NotNull(_Host.WaitForRecord("CancelledPickups", Function(o) Value(o, "___Pickup_CollectionGUID") = Pickup.CollectionGUID.ToString))
    End Sub

End Class
