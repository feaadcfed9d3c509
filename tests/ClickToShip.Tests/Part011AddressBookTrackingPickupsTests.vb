''' <summary>
''' The Address Book and Pickups pages' jobs through the services the main window calls, on a copy
''' of the local databases. Their web-service sides are tested in Part015WebServicesTests and
''' Part015BackOfficesTests.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011AddressBookTrackingPickupsTests
    Implements IClassFixture(Of Part006Databases)

    ''' <summary>
    ''' The parameter only lets xUnit hand in the shared Part006Databases fixture for this class;
    ''' nothing in the body uses it.
    ''' </summary>
    Public Sub New(Databases As Part006Databases)
    End Sub

    <Fact>
    Public Sub ShipToSelectedAddress_MakesAPendingWaybill_ForThatContact()
        ' Sets up the shipper account and stock that a new waybill draws on; the Shpr_Company
        ' expected at the end depends on what this helper stores.
        Part006LibTests.AddShipperAccountAndStock()
        ' Two contacts share the department and Omar is the default, so the waybill below shows
        ' that the selected contact fills it, not the default one.
        Assert.False(AddressBookService.SaveAddressBookRecord(
            New AddressBookRecord With {.Company_Name = "Harbour Books", .Company_Ref = "HARBOUR", .Address_Line_1 = "12 Port Road", .City = "Irbid", .Country_Code = "JO", .Tel_No = "027000001"},
            New List(Of DepartmentContactRecord) From {
                New DepartmentContactRecord With {.Dept_Name = "Shipping", .Dept_ContactName = "Omar", .Dept_ContactPhone = "0791110001", .Dept_Default = True},
                New DepartmentContactRecord With {.Dept_Name = "Shipping", .Dept_ContactName = "Lina", .Dept_ContactPhone = "0791110002"}}).HasErrors)
        ' The row the user selects in the address book grid.
        Dim Lina = AddressBookService.GetAllAddressBookSelectorRecords(False).Single(Function(o) o.ContactName = "Lina")

        ' ShipToAddress is given the selector row, so Rcpt_Phone2 is expected to be Lina's phone
        ' "0791110002", not the company Tel_No "027000001".
        Dim Response = WaybillService.ShipToAddress(Lina)

        ' The failure message joins the error codes, so a refused shipment shows why.
        Assert.False(Response.HasErrors, String.Join(",", Response.ErrorCodes.Select(Function(o) o.Code)))
        ' The contact name lands in Rcpt_Co_Dept; Single also fails if Lina got no pending waybill
        ' or more than one.
        Dim Waybill = WaybillService.GetAllPendingWaybillRecords().Single(Function(o) o.Rcpt_Co_Dept = "Lina")
        ' Company_Ref "HARBOUR" arrives as Rcpt_Ref; "DOM" and "ONP" are a product group and
        ' product the waybill got although nothing here set them.
        Assert.Equal({"Harbour Books", "12 Port Road", "Irbid", "JO", "0791110002", "HARBOUR", "DOM", "ONP"},
                     {Waybill.Rcpt_Name, Waybill.Rcpt_Addr1, Waybill.Rcpt_City, Waybill.Rcpt_Country, Waybill.Rcpt_Phone2, Waybill.Rcpt_Ref, Waybill.Product_Group, Waybill.Product})
        Assert.Equal("Shipper Co", Waybill.Shpr_Company)
    End Sub

    <Fact>
    Public Sub PickupDefaults_TakeAnOfferedLocation_AndADayWithABookedPickupIsFoundAsRequested()
        ' The pickup forms require a location and offer only these.
        Dim Locations = PickupService.GetAllPickupLocationRecords()
        ' The test picks Locations.Last below, so at least one offered location must exist.
        Assert.NotEmpty(Locations)
        Dim Defaults = PickupService.GetDefaultOrNewPickupRecord()
        With Defaults
            .DefaultPickup = True
            .acct_no = "1001"
            .Pickup_Company = "Shipper Co"
            .Pickup_Contact = "Sam"
            .Pickup_Country = "JO"
            .Pickup_City = "Amman"
            .Pickup_Area = Locations.Last.Location_Name
            .Vehicle_Type = 1
        End With
        PickupService.SavePickupRecord(Defaults)
        ' Reading it back through GetDefaultPickupRecord shows that DefaultPickup = True made this
        ' record the default.
        Assert.Equal(Locations.Last.Location_Name, PickupService.GetDefaultPickupRecord().Pickup_Area)

        ' The hours added to Day show the check matches on the day, not the time: 09:00 before
        ' booking is free, 15:00 on a day booked for 10:00 counts as requested, and the next day
        ' does not.
        Dim Day = Date.Today.AddDays(30)
        ' The defaults are no request, and a day without a pickup is free.
        Assert.False(PickupService.IsPickupRequestedForDate(Day.AddHours(9)))
        Dim Booked = PickupService.NewPickupRecord()
        Booked.Pickup_Date = Day.AddHours(10)
        Booked.Collection_Reference = "PU000001"
        PickupService.SavePickupRecord(Booked)

        Assert.True(PickupService.IsPickupRequestedForDate(Day.AddHours(15)))
        Assert.False(PickupService.IsPickupRequestedForDate(Day.AddDays(1)))
        ' Only the booked pickup is listed; the saved defaults are not among the pickup records.
        Assert.Equal({"PU000001"}, PickupService.GetAllPickupRecords().Select(Function(o) o.Collection_Reference))
    End Sub

    ''' <summary>
    ''' frmAddressBookAddEdit: with the contacts sorted by name, deleting the selected contact removes
    ''' that contact.
    ''' </summary>
    <Fact>
    Public Sub AddressBookEntry_DeletedContactOfASortedGrid_IsTheSelectedOne()
        Dim Entry As New AddressBookRecord With {.Company_Name = "Cedar Trading", .Company_Ref = "CEDAR", .Address_Line_1 = "3 Hill Street", .City = "Amman", .Country_Code = "JO", .Tel_No = "065000001"}
        ' Inserted as Basel, Carla, Amal, so an ascending sort by name gives Amal at row 0, Basel
        ' at row 1 and Carla at row 2.
        Assert.False(AddressBookService.SaveAddressBookRecord(Entry, New List(Of DepartmentContactRecord) From {
            New DepartmentContactRecord With {.Dept_Name = "Sales", .Dept_ContactName = "Basel", .Dept_ContactPhone = "0791110003"},
            New DepartmentContactRecord With {.Dept_Name = "Sales", .Dept_ContactName = "Carla", .Dept_ContactPhone = "0791110004"},
            New DepartmentContactRecord With {.Dept_Name = "Sales", .Dept_ContactName = "Amal", .Dept_ContactPhone = "0791110005", .Dept_Default = True}}).HasErrors)
        ' ID is set before Show, so the form loads this entry's contacts.
        Using Form As New App.frmAddressBookAddEdit()
            Form.ID = Entry.ID
            Form.Show()
            ' Sorting after Show means the row handles used below point into the sorted order.
            Form.colContactName.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            ' Focus and selection both go to row 1, so the delete finds Basel whichever of the two
            ' it reads.
            Form.grdvContacts.FocusedRowHandle = 1
            Form.grdvContacts.ClearSelection()
            Form.grdvContacts.SelectRow(1)
            Assert.Equal("Basel", CType(Form.grdvContacts.GetRow(1), DepartmentContactRecord).Dept_ContactName)

            ' The click handler is private, so it is reached through reflection and called with
            ' Nothing as sender and event args.
            GetType(App.frmAddressBookAddEdit).GetMethod("btnDeleteContact_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Form, {Nothing, Nothing})

            ' OrderBy makes the check independent of the order in which the form keeps its list.
            Assert.Equal({"Amal", "Carla"}, Form.DepartmentContactRecords.Select(Function(o) o.Dept_ContactName).OrderBy(Function(o) o))
        End Using
    End Sub
End Class

''' <summary>
''' The Tracking page's date-range request, as the main window queues it, through the web services.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part011TrackingTests
    Implements IClassFixture(Of Part006Databases), IClassFixture(Of Part015WebServices)

    ''' <summary>
    ''' Both class fixtures are injected only so xUnit builds them for this class; the body uses
    ''' neither.
    ''' </summary>
    Public Sub New(Databases As Part006Databases, Host As Part015WebServices)
    End Sub

    <Fact>
    Public Sub TrackByDateRange_GivesEachWaybillOnlyItsOwnUpdates()
        ' Runs the registration from Part015WebServicesTests before the request, which goes
        ' through the web services that the Part015WebServices fixture hosts.
        Part015WebServicesTests.EnsureRegistered()
        ' ToShortDateString follows the current culture, so the parameter text is built in the
        ' same date format the program reads back.
        Dim Range = String.Format("From: {0} To: {1}", New Date(2024, 5, 1).ToShortDateString(), New Date(2024, 5, 15).ToShortDateString())

        Dim Updates = WaybillService.Track(New TrackRequestRecord With {.Type = "Date Range", .Parameters = Range})

        ' Three updates for 40000123 in order, then one for 40000124; an update filed under the
        ' wrong waybill would change this list.
        Assert.Equal({"40000123 Picked up", "40000123 In transit", "40000123 Delivery", "40000124 Picked up"}, Updates.Select(Function(o) o.WaybillNo & " " & o.ShipmentStatus))
        Assert.Equal("Zarqa, Jordan", Updates.Last.UpdateLocation)
    End Sub

End Class
