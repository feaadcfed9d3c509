''' <summary>
''' The Home and Settings jobs of the main window through the services their
''' forms call, on the class's own copies of the 007 databases.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011HomeJobsTests
    Implements IClassFixture(Of Part006Databases)

    ''' <summary>
    ''' Runs before each test of the class, so every test starts from this database's settings row.
    ''' </summary>
    Public Sub New(Databases As Part006Databases)
        ' The settings of these databases, whatever another class left in the program's cache.
        Using DB As New DBs.DBMain
            ' Single fails unless the table holds exactly one settings row.
            SettingsService.SaveSettings(DB.DB.SelectAll(Of SystemSettingRecord).Single)
        End Using
    End Sub

    ''' <summary>
    ''' frmQuotations' delete: the quotation and its rate lines go.
    ''' </summary>
    <Fact>
    Public Sub DeletedQuotation_LeavesNeitherItsHeaderNorItsRates()
        ' The account is saved only when missing, so these tests can run in any order on the
        ' shared fixture.
        If AccountService.GetByNumberAccountRecord("1001") Is Nothing Then AccountService.SaveAccountRecord(Part015WebServicesTests.LocalAccount("1001", "Shipper"))
        Dim Quotation As New FullQuotationRecord(
            New QuoteHeaderRecord With {.AccountNumber = "1001", .EntryDateTime = Date.Now, .OriginCountry = "JO", .OriginCity = "Amman",
                                        .DestinationCountry = "IN", .DestinationCity = "Mumbai", .DestinationPostCode = "400001", .ProductGroup = "EXP",
                                        .Services = "", .Comments = "", .OriginPostCode = "", .OriginState = "", .DestinationState = "", .CODCurrency = "", .InsuranceCurrency = ""},
            New List(Of QuoteDetailRecord) From {New QuoteDetailRecord With {.ProductType = "PPX", .Pieces = 2, .WeightUnit = "KG", .GrossWeightValue = 3,
                                                                                .ChargeableWeightValue = 3, .RateValue = 30, .RateCurrencyCode = "USD", .Dimensions = ""}})
        ' After Save the header carries its new ID, which the rest of the test keys on.
        QuotesService.Save(Quotation)
        Dim ID As Integer = Quotation.QuoteHeader.ID
        Assert.NotNull(QuotesService.GetOne(ID))

        QuotesService.DeleteAll(New List(Of Integer) From {ID})

        ' The list is filtered to account "1001" and must no longer hold the deleted header's ID.
        Assert.DoesNotContain(QuotesService.GetAll(New Elsazo.ClientApps.Lib.Framework.SearchOptions("AccountNumber", "1001")), Function(H) H.ID = ID)
        Using DB As New DBs.DBMain
            ' The rate lines are queried in their table by QuoteHeaderID, so a line left behind
            ' after its header is gone would show up here.
            Assert.Empty(DB.DB.SelectAll(Of QuoteDetailRecord)("QuoteHeaderID", ID))
        End Using
    End Sub

    ''' <summary>
    ''' frmSecurityPasswordForm: the old password is checked, the new one replaces it; saving the
    ''' user again unchanged (frmUsersAddEdit) keeps it.
    ''' </summary>
    <Fact>
    Public Sub ChangePassword_RefusesAWrongOldPassword_AndTheNewOneReplacesTheOld()
        ' The user is created with "old1"; ValidatePassword then checks the old password both
        ' ways.
        UserService.SaveUserRecord(New UserRecord With {.User_Name = "Dispatcher", .User_Login = "dispatcher", .Password = "old1", .Active = True, .Group_ID = 1})
        Assert.False(UserService.ValidatePassword("dispatcher", "wrong"))
        Assert.True(UserService.ValidatePassword("dispatcher", "old1"))

        Dim User As UserRecord = UserService.GetByUserLoginUserRecord("dispatcher")
        User.Password = "new2"
        UserService.SaveUserRecord(User)
        Assert.True(UserService.ValidatePassword("dispatcher", "new2"))
        Assert.False(UserService.ValidatePassword("dispatcher", "old1"))

        ' The record is saved again exactly as read back; PerformLogin still succeeding with
        ' "new2" shows this save left the password as it was.
        UserService.SaveUserRecord(UserService.GetByUserLoginUserRecord("dispatcher"))
        Assert.Equal(CTSLib.Enums.LoginEnum.Success, UserService.PerformLogin("dispatcher", "new2"))
    End Sub

    ''' <summary>
    ''' frmApplicationSettings and frmShipmentDefaults save the settings row; the next start reads it.
    ''' </summary>
    <Fact>
    Public Sub ApplicationSettingsAndShipmentDefaults_AreStored_AndReadBack()
        ' The row is read straight from the table so the Finally block can put it back for the
        ' other tests on this database.
        Dim Original As SystemSettingRecord
        Using DB As New DBs.DBMain
            Original = DB.DB.SelectAll(Of SystemSettingRecord).Single
        End Using
        Try
            Dim Settings As SystemSettingRecord = SettingsService.GetSettings
            Settings.DisableAutoManifest = True
            Settings.Manifest_Copies = 2
            Settings.Default_Wgt = 1.5F
            Settings.IsShipperRefRequired = True
            Settings.KeepLastShipper = True
            Settings.Waybill_Printer = "PDF"
            Settings.PrintingMode = 3
            SettingsService.SaveSettings(Settings)

            ' Reading the row directly, not through SettingsService, shows the values reached the
            ' database.
            Using DB As New DBs.DBMain
                Dim Stored As SystemSettingRecord = DB.DB.SelectAll(Of SystemSettingRecord).Single
                Assert.True(Stored.DisableAutoManifest)
                Assert.Equal(2, Stored.Manifest_Copies)
                ' Default_Wgt is nullable, so .Value fails the test if nothing was stored.
                Assert.Equal(1.5F, Stored.Default_Wgt.Value)
                Assert.True(Stored.IsShipperRefRequired AndAlso Stored.KeepLastShipper)
                ' Trimmed before comparing, so padding in the stored text does not fail the check.
                Assert.Equal("PDF", Stored.Waybill_Printer.Trim)
                Assert.Equal(3, Stored.PrintingMode)
            End Using
            ' SettingsService returns the new value as well.
            Assert.Equal(3, SettingsService.GetSettings.PrintingMode)
        Finally
            SettingsService.SaveSettings(Original)
        End Try
    End Sub

    ''' <summary>
    ''' frmCommodityAddEdit and frmShipperReferencesAddEdit edit a record: its row takes the new name.
    ''' </summary>
    <Fact>
    Public Sub EditedCommodityAndShipperReference_KeepTheirRow_UnderTheNewName()
        LookupListsService.SaveCommodityRecord(New CommodityListRecord With {.Commodity_Name = "Electronics"})
        Dim Commodity = LookupListsService.GetByCommodityCommodityRecord("Electronics")
        Commodity.Commodity_Name = "Computers"
        LookupListsService.SaveCommodityRecord(Commodity)
        ' The renamed commodity keeps its Commodity_ID, so the save updated the row instead of
        ' adding one.
        Assert.Equal(Commodity.Commodity_ID, LookupListsService.GetByCommodityCommodityRecord("Computers").Commodity_ID)
        Assert.DoesNotContain(LookupListsService.GetAllCommodityListRecords(), Function(C) C.Commodity_Name = "Electronics")

        LookupListsService.SaveShipperReferenceRecord(New ShipperReferenceRecord With {.Text = "DEPT-A"})
        ' The reference is found by text in the full list and keeps its ID after the rename.
        Dim Reference = LookupListsService.GetAllShipperReferences().Single(Function(R) R.Text = "DEPT-A")
        Reference.Text = "DEPT-B"
        LookupListsService.SaveShipperReferenceRecord(Reference)
        Assert.Equal(Reference.ID, LookupListsService.GetAllShipperReferences().Single(Function(R) R.Text = "DEPT-B").ID)
        Assert.DoesNotContain(LookupListsService.GetAllShipperReferences(), Function(R) R.Text = "DEPT-A")
    End Sub

    ''' <summary>
    ''' Home -> Rate calculator: laid out as its resources size it, the dialog holds the rates grid and
    ''' the product types list.
    ''' </summary>
    <Fact>
    Public Sub RateCalculator_ShowsItsRatesGridAndProductTypesInsideTheDialog()
        Using Calculator As New App.frmCalculateRate()
            ' Layout is forced first, since the bounds below are only meaningful once the form has
            ' laid out its controls.
            Calculator.PerformLayout()
            ' Moves a control's bounds into the dialog's client coordinates by adding each
            ' parent's Location up to the form; for example, a grid at (5,5) inside a panel at
            ' (10,40) becomes (15,45).
            Dim Outer = Function(Shown As System.Windows.Forms.Control)
                            Dim Area = Shown.Bounds
                            Dim Parent = Shown.Parent
                            While Parent IsNot Calculator
                                Area.Offset(Parent.Location)
                                Parent = Parent.Parent
                            End While
                            Return Area
                        End Function
            ' Containment in ClientRectangle means the whole control, not just its corner, is
            ' inside the dialog.
            Assert.True(Calculator.ClientRectangle.Contains(Outer(Calculator.grdRates)))
            Assert.True(Calculator.ClientRectangle.Contains(Outer(Calculator.clbProducts)))
        End Using
    End Sub

    ''' <summary>
    ''' frmCommodityAddEdit: an edited commodity given the name of another one is refused, and the
    ''' record the list holds keeps its own name.
    ''' </summary>
    <Fact>
    Public Sub EditedCommodity_RefusedAsADuplicate_KeepsItsName()
        LookupListsService.SaveCommodityRecord(New CommodityListRecord With {.Commodity_Name = "Textiles"})
        LookupListsService.SaveCommodityRecord(New CommodityListRecord With {.Commodity_Name = "Toys"})
        ' Toys is taken from the service so the form edits the record the list holds.
        Dim Toys = LookupListsService.GetByCommodityCommodityRecord("Toys")
        Using Form As New App.frmCommodityAddEdit()
            Form.CommodityListRecord = Toys
            Form.Show()
            ' Renaming Toys to the name of Textiles, which already exists.
            Form.txtReference.Text = "Textiles"
            Form.btnOK.PerformClick()
            ' A refused OK leaves the form open.
            Assert.True(Form.Visible)
        End Using
        ' Toys still has its name, so the refused edit was not written into the record.
        Assert.Equal("Toys", Toys.Commodity_Name)
    End Sub

    ''' <summary>
    ''' frmQuotations' Delete after the grid is sorted by comments: the quotation on the selected
    ''' row goes and the other stays.
    ''' </summary>
    <Fact>
    Public Sub QuotationsSortedInTheGrid_DeleteTakesTheSelectedRowsQuotation()
        ' Sets English so the prompt's button reads "Yes", which the timer below looks for.
        App.MainModule.SelectedLanguage = New CTSLib.Entities.LanguageRecord With {.Code = "en"}
        If AccountService.GetByNumberAccountRecord("1001") Is Nothing Then AccountService.SaveAccountRecord(Part015WebServicesTests.LocalAccount("1001", "Shipper"))
        Dim IDs As New List(Of Integer)
        ' The comments differ only in their last letter, which the descending sort below relies
        ' on.
        For Each Comment In {"Quotation A", "Quotation B"}
            Dim Quotation As New FullQuotationRecord(
                New QuoteHeaderRecord With {.AccountNumber = "1001", .EntryDateTime = Date.Now, .OriginCountry = "JO", .OriginCity = "Amman",
                                            .DestinationCountry = "IN", .DestinationCity = "Mumbai", .DestinationPostCode = "400001", .ProductGroup = "EXP",
                                            .Services = "", .Comments = Comment, .OriginPostCode = "", .OriginState = "", .DestinationState = "", .CODCurrency = "", .InsuranceCurrency = ""},
                New List(Of QuoteDetailRecord) From {New QuoteDetailRecord With {.ProductType = "PPX", .Pieces = 1, .WeightUnit = "KG", .GrossWeightValue = 1,
                                                                                    .ChargeableWeightValue = 1, .RateValue = 10, .RateCurrencyCode = "USD", .Dimensions = ""}})
            QuotesService.Save(Quotation)
            IDs.Add(Quotation.QuoteHeader.ID)
        Next
        ' The Finally deletes both quotations even if an assertion fails; one of them is already
        ' gone by then.
        Try
            Using Quotations As New App.frmQuotations(), Answer As New System.Windows.Forms.Timer With {.Interval = 200}
                ' Answers Yes to the deletion prompt from inside its modal loop.
                AddHandler Answer.Tick, Sub()
                                            For Each Open In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(F) F IsNot Quotations).ToArray()
                                                ' "&" is removed because a button's text may carry
                                                ' an access-key marker.
                                                For Each Yes In Open.Controls.OfType(Of System.Windows.Forms.Button)().Where(Function(B) B.Text.Replace("&", "") = "Yes").ToArray()
                                                    Yes.PerformClick()
                                                Next
                                            Next
                                        End Sub
                Quotations.Show()
                ' A descending sort by comments puts "Quotation B", the one saved second, at row
                ' 0.
                Quotations.colComments.SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                Quotations.gvQuotations.ClearSelection()
                Quotations.gvQuotations.FocusedRowHandle = 0
                Quotations.gvQuotations.SelectRow(0)
                Assert.Equal(IDs(1), CType(Quotations.gvQuotations.GetRow(0), QuoteHeaderRecord).ID)
                ' Started just before the call; the timer ticks on the UI thread inside the
                ' prompt's modal loop, every 200 ms.
                Answer.Start()
                ' DeleteQuotes is private and takes no arguments, so it is called through
                ' reflection with Nothing.
                GetType(App.frmQuotations).GetMethod("DeleteQuotes", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Quotations, Nothing)
                Answer.Stop()
            End Using
            ' The quotation on the selected sorted row is gone while the other one stays.
            Assert.Null(QuotesService.GetOne(IDs(1)))
            Assert.NotNull(QuotesService.GetOne(IDs(0)))
        Finally
            QuotesService.DeleteAll(IDs)
        End Try
    End Sub

End Class
