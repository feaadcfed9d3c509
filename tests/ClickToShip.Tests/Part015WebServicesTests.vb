''' <summary>
''' The web services as the desktop program reaches them: 015's host/start.sh (the PackCentral
''' stand-in, fastcgi-mono-server4 and nginx on 127.0.0.1:80) unless something already answers
''' there, stopped again afterwards if these tests started it.
''' </summary>
Public Class Part015WebServices
    Implements IDisposable

    ''' <summary>
    ''' Host folder under the solution root; WaitForRecord reads the record store below it, and the
    ''' service-log test goes from its parent folder into the service's own source folder.
    ''' </summary>
    Public ReadOnly HostFolder As String
    ''' <summary>
    ''' True only when the constructor ran start.sh, so Dispose stops only services that this
    ''' fixture started and leaves ones that were already listening running.
    ''' </summary>
    Private ReadOnly _Started As Boolean

    Public Sub New()
        ' Climbs from the test binaries' folder one level at a time until it reaches the folder
        ' holding ClickToShip.sln. The loop ends only by finding that file, so the tests must run
        ' from inside the solution tree.
        Dim Folder = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(Folder, "ClickToShip.sln"))
            ' TrimEnd drops any trailing separator first; without it, GetDirectoryName would
            ' return the same folder and the loop would never climb.
            Folder = IO.Path.GetDirectoryName(Folder.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        HostFolder = IO.Path.Combine(Folder, "Elsazo.ClientApps.ClickToShip.WebServices", "host")
        ' Anything that accepts a TCP connection on loopback port 80 is taken to be the running
        ' services, and the start script is skipped.
        If Not Listening(80) Then
            ' RunScript blocks until the script exits and throws on a nonzero exit code, so a
            ' failed start leaves _Started False and the fixture is never built.
            RunScript("start.sh")
            _Started = True
        End If
    End Sub

    ''' <summary>
    ''' A completed connect means something is listening. A refused connect arrives as
    ''' SocketException and gives False; any other exception type propagates.
    ''' </summary>
    Private Shared Function Listening(Port As Integer) As Boolean
        Try
            ' The connection is only a probe and is closed by the Using block straight away.
            Using Client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    Private Sub RunScript(Name As String)
        ' Runs the script through bash without shell execution, so the returned Process can be
        ' waited on and its exit code read.
        Using Script = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("bash", IO.Path.Combine(HostFolder, Name)) With {.UseShellExecute = False})
            Script.WaitForExit()
            ' A nonzero exit code becomes an exception naming the script and the code.
            If Script.ExitCode <> 0 Then Throw New InvalidOperationException(Name & " exited with " & Script.ExitCode)
        End Using
    End Sub

    ''' <summary>
    ''' The stand-in's records of one kind (by element name) once Found holds for one of them; one-way
    ''' calls reach the back office after the client returns.
    ''' </summary>
    Public Function WaitForRecord(Kind As String, Found As Func(Of XElement, Boolean)) As XElement
        Dim StoreFile = IO.Path.Combine(HostFolder, "run", "packcentral", "packcentral.xml")
        ' Polls up to 100 times, 100 ms apart, so a record gets roughly ten seconds to appear
        ' before Nothing is returned.
        For Attempt = 1 To 100
            Try
                ' Takes every element whose local name is Kind, then each child of those, and
                ' keeps the first child where either the parent or the child satisfies Found. This
                ' covers both layouts: Kind naming each record (its children are fields) or Kind
                ' naming a container (its children are records).
                Dim Record = XDocument.Load(StoreFile).Descendants.Where(Function(o) o.Name.LocalName = Kind).Elements.FirstOrDefault(Function(o) Found(o.Parent) OrElse Found(o))
                ' Found is tested again to tell which one matched: the child itself, or its parent
                ' record.
                If Record IsNot Nothing Then Return If(Found(Record), Record, Record.Parent)
            Catch ex As IO.IOException
            End Try
            Threading.Thread.Sleep(100)
        Next
        ' Reached only after every attempt came up empty, so a check that the record is absent
        ' costs the full polling time.
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs stop.sh only if start.sh was run by this instance.
        If _Started Then RunScript("stop.sh")
    End Sub

End Class

''' <summary>
''' The desktop program's jobs that go to the web services, through 006's services and Proxy.Client
''' at http://{WebServerName}/packcentral/Service_6_0.svc, WebServerName being the seeded 127.0.0.1.
''' </summary>
<Collection("LocalDatabases")>
Public Class Part015WebServicesTests
    Implements IClassFixture(Of Part006Databases), IClassFixture(Of Part015WebServices)

    ''' <summary>
    ''' Account number used for registration, rating and the service log line; Pin is the PIN that
    ''' EnsureRegistered registers with.
    ''' </summary>
    Private Const Account As String = "100200"
    Private Const Pin As String = "4321"
    Private ReadOnly _Host As Part015WebServices

    ''' <summary>
    ''' xUnit supplies both class fixtures; only the web-services host is kept, for its record store
    ''' and folder.
    ''' </summary>
    Public Sub New(Databases As Part006Databases, Host As Part015WebServices)
        _Host = Host
    End Sub

    ''' <summary>
    ''' Returns the text of the first child with that local name, or Nothing. VB string = treats
    ''' Nothing as empty, so a missing field matches only an empty string.
    ''' </summary>
    Private Shared Function Value(Record As XElement, Member As String) As String
        Dim Field = Record.Elements.FirstOrDefault(Function(o) o.Name.LocalName = Member)
        Return If(Field Is Nothing, Nothing, Field.Value)
    End Function

    ''' <summary>
    ''' Puts the account number on the current settings, then calls RegisterApplication with a fixed
    ''' company, a department contact carrying the given email, empty pickup and user records, the
    ''' PIN, and an empty last argument.
    ''' </summary>
    Friend Shared Function Register(AccountPin As String, Email As String) As CTSLib.FunctionResponse
        Dim Settings = SettingsService.GetSettings
        Settings.Customer_AcctNo = Account
        Return SettingsService.RegisterApplication(Settings,
            New AddressBookRecord With {.Company_Name = "Cedar Trading", .Address_Line_1 = "1 Rainbow Street", .City = "Amman", .Country_Code = "JO", .Tel_No = "065000000"},
            New DepartmentContactRecord With {.Dept_Name = "Shipping", .Dept_ContactName = "Rana", .Dept_ContactEmail = Email, .Dept_ContactPhone = "065000001"},
            New PickupRecord, New UserRecord, AccountPin, String.Empty)
    End Function

    ''' <summary>
    ''' The installation registered with the back office, as the first start does; the default account
    ''' is already on file here, so registering it anew (which also needs the account-settings back
    ''' offices) is not part of it.
    ''' </summary>
    Friend Shared Sub EnsureRegistered()
        ' A stored registration GUID means this installation is already registered. This makes the
        ' call idempotent, so tests can run in any order and each can call it.
        If SettingsService.GetSettings.Registration_GUID IsNot Nothing Then Return
        ' The account has to exist locally before registration; it is saved only if it is missing,
        ' so repeat runs do not duplicate it.
        If AccountService.GetByNumberAccountRecord(Account) Is Nothing Then
            AccountService.SaveAccountRecord(LocalAccount(Account, "Cedar Trading"))
        End If
        Dim Response = Register(Pin, "rana@cedar.example")
        Assert.False(Response.HasErrors)
    End Sub

    ''' <summary>
    ''' An account as the program keeps it locally, shield and COD details empty.
    ''' </summary>
    Friend Shared Function LocalAccount(Number As String, Name As String) As AccountRecord
        ' Shield, COD, tax and currency fields are set to empty strings rather than left as
        ' Nothing.
        Return New AccountRecord With {.Number = Number, .Name = Name, .CountryCode = "JO", .Entity = "AMM", .ExpShieldServices = "", .DomShieldServices = "",
            .ShieldAllExpShipmentsCurrency = "", .ShieldAllDomShipmentsCurrency = "", .IOSS = "", .TaxID = "", .ExpCODLimit = "", .DomCODLimit = "", .EORI = ""}
    End Function

    <Fact>
    Public Sub TestNetworkConnection_ReachesTheService()
        ' The overload taking the current settings is called first; the parameterless overload
        ' then gives the result that is asserted.
        SettingsService.TestNetworkConnection(SettingsService.GetSettings)
        Assert.True(SettingsService.TestNetworkConnection())
    End Sub

    <Fact>
    Public Sub RegisterApplication_RegistersWithTheBackOffice_AndAWrongPinIsRefused()
        ' A wrong PIN is answered with error code ContactCustomerCare rather than an exception.
        Dim Refused = Register("0000", "rana@cedar.example")
        Assert.Contains(Refused.ErrorCodes, Function(o) o.Code = "ContactCustomerCare")

        EnsureRegistered()
        Dim Settings = SettingsService.GetSettings
        ' Registration sets the station from the account's entity, AMM.
        Assert.Equal("AMM", Settings.Station_ID)
        ' The back-office registration record must carry both the GUID stored locally and the
        ' email that was sent.
        Dim Registration = _Host.WaitForRecord("Registrations", Function(o) Value(o, "Regs_PackRegGUID") = Settings.Registration_GUID.Value.ToString AndAlso Value(o, "Regs_EmailAddress") = "rana@cedar.example")
        Assert.NotNull(Registration)

        ' Account 100300 with PIN 1234 is refused with an exception whose message is checked. The
        ' next test links the same account using PIN 8765.
        Dim WrongPin = Assert.ThrowsAny(Of Exception)(Sub() AccountService.RegisterAccount("100300", "1234", "Harbour Books", "JO"))
        Assert.Contains("Invalid account number or PIN", WrongPin.Message)
    End Sub

    <Fact>
    Public Sub RemoveAccount_UnlinksItAtTheBackOffice_AndDeletesItHere()
        EnsureRegistered()
        ' The GUID as text, in the same form as the RegistrationGUID field in the store.
        Dim Registration = SettingsService.GetSettings.Registration_GUID.Value.ToString
        ' Linked at the back office by the account registration's first call.
        Try
            ' Any exception is ignored because only the back-office link made by the first call
            ' matters here; the outcome of later steps is not asserted.
            AccountService.RegisterAccount("100300", "8765", "Harbour Books", "JO")
        Catch ex As Exception
        End Try
        Assert.NotNull(_Host.WaitForRecord("RegistrationAccounts", Function(o) Value(o, "RegistrationGUID") = Registration AndAlso Value(o, "AccountNumber") = "100300"))
        ' The local copy is created if account registration did not leave one, so RemoveAccount
        ' has a local record to delete.
        If AccountService.GetByNumberAccountRecord("100300") Is Nothing Then AccountService.SaveAccountRecord(LocalAccount("100300", "Harbour Books"))

        Assert.False(AccountService.RemoveAccount("100300").HasErrors)

        Assert.Null(AccountService.GetByNumberAccountRecord("100300"))
        ' While the link is still present, each WaitForRecord returns at once and the loop pauses
        ' 100 ms, for up to 50 rounds. Once the link is gone, WaitForRecord polls its full ten
        ' seconds, returns Nothing, and the test passes.
        For Attempt = 1 To 50
            If _Host.WaitForRecord("RegistrationAccounts", Function(o) Value(o, "RegistrationGUID") = Registration AndAlso Value(o, "AccountNumber") = "100300") Is Nothing Then Return
            Threading.Thread.Sleep(100)
        Next
        ' Reached only if the link survived every round; Assert.True(False, …) fails with that
        ' message.
        Assert.True(False, "the back office still links 100300")
    End Sub

    <Fact>
    Public Sub FillWaybillRanges_TakesTheShortfallFromTheBackOfficeStock()
        EnsureRegistered()
        ' MaxDomInStock is the target number of DOM waybills to hold.
        Dim Wanted = SettingsService.GetSettings.MaxDomInStock

        ' An empty ErrorCodes list means the fill succeeded.
        Assert.Empty(WaybillRangeService.FillWaybillRanges("DOM").ErrorCodes)

        Assert.Equal(Wanted, WaybillRangeService.GetByProductAvailableWaybillCount("DOM"))
        Dim Ranges As List(Of WaybillRangeRecord)
        Using DB As New DBs.DBMain(False)
            Ranges = DB.DB.SelectAll(Of WaybillRangeRecord)("select * from WaybillsRanges where Product='DOM'")
        End Using
        ' The whole shortfall must arrive as one local range.
        Dim Range = Assert.Single(Ranges)
        ' The back office records the issue with ToWaybill = FromWaybill + Wanted. For example, a
        ' range starting at 5000 with Wanted 100 is recorded as 5000 to 5100.
        Assert.NotNull(_Host.WaitForRecord("IssuedRanges", Function(o) Value(o, "Product") = "DOM" AndAlso Value(o, "FromWaybill") = Range.FromWaybill.ToString AndAlso
                                                                       Value(o, "ToWaybill") = (Range.FromWaybill + Wanted).ToString))
        ' No waybill from the new range has been used yet, so the current waybill still equals the
        ' start.
        Assert.Equal(Range.FromWaybill, Range.CurrentWaybill)

        ' A full stock asks for nothing more.
        Assert.Empty(WaybillRangeService.FillWaybillRanges("DOM").ErrorCodes)
        ' The second call must leave the available count unchanged.
        Assert.Equal(Wanted, WaybillRangeService.GetByProductAvailableWaybillCount("DOM"))
    End Sub

    <Fact>
    Public Sub CalculateRate_PricesTheShipmentAtTheAccountsRate()
        EnsureRegistered()
        ' DestEntity is left empty; CalculateRate fills it, and the test asserts it below.
        Dim Record As New RateCalculateRecord With {.AccountNumber = Account, .OriginEntity = "AMM", .OriginCity = "Amman", .OriginCountry = "JO",
            .DestCity = "Dubai", .DestCountryCode = "AE", .ProductGroup = "EXP", .ProductType = "PPX", .Weight = 2.5, .WeightUnit = "KG", .PickupDate = Date.Today}

        Assert.False(WaybillService.CalculateRate(Record).HasErrors)

        ' The account's own rate: 15 + 5 for each of 3 started kilograms.
        Assert.Equal(30.0, Record.Amount)
        ' Currency and destination entity also come back from the service on the same record.
        Assert.Equal("USD", Record.Currency)
        Assert.Equal("DXB", Record.DestEntity)
    End Sub

    <Fact>
    Public Sub AddressBook_IsBackedUpOnline_AndRestored()
        EnsureRegistered()
        ' The address book database file inside the local database folder.
        Dim FilePath = IO.Path.Combine(DBs.Services.DBSettingsService.GetDBConnectionInformation.Location, SettingsService.GetAddressBookDB.FileName)
        ' The original bytes are kept so the restored file can be compared byte for byte.
        Dim Saved = IO.File.ReadAllBytes(FilePath)
        Dim Registration = SettingsService.GetSettings.Registration_GUID.Value

        ' Uploads the address book; the store then holds it under this installation's registration
        ' GUID.
        AddressBookService.SendAddressBook()
        Assert.NotNull(_Host.WaitForRecord("AddressBooks", Function(o) Value(o, "RegistrationGUID") = Registration.ToString))
        ' Clearing the VistaDB pools closes pooled connections so that none holds the file while
        ' it is emptied.
        VistaDB.Provider.VistaDBConnection.ClearAllPools()
        ' The file is emptied so that only the restore below can bring its contents back.
        IO.File.WriteAllBytes(FilePath, New Byte() {})

        ' Downloads the backup stored under the registration GUID and writes it over the local
        ' file.
        AddressBookService.GetAddressBook(Registration)

        Assert.Equal(Saved, IO.File.ReadAllBytes(FilePath))
    End Sub

    <Fact>
    Public Sub LogException_IsWrittenToTheServiceLog()
        EnsureRegistered()
        ' The GUID suffix makes the message unique, so a line left by an earlier run cannot
        ' satisfy the check.
        Dim Message = "Label printer jammed " & Guid.NewGuid.ToString("N")

        SettingsService.LogException(Message)

        ' The service log sits beside the host folder, under src/App_Data.
        Dim LogFile = IO.Path.Combine(IO.Path.GetDirectoryName(_Host.HostFolder), "src", "App_Data", "servicelog.txt")
        For Attempt = 1 To 100
            ' The logged line is "Exception Text: ", then the account, the registered contact
            ' email and the message, separated by "|". Account and email therefore come from the
            ' registration, not from the call.
            If IO.File.Exists(LogFile) AndAlso IO.File.ReadAllText(LogFile).Contains("Exception Text: " & Account & "|rana@cedar.example|" & Message) Then Return
            Threading.Thread.Sleep(100)
        Next
        Assert.True(False, "the service log has no " & Message)
    End Sub

    <Fact>
    Public Sub CalculateRateNew_FromAClientAtTheMinimumSupportedVersion_IsAnswered()
        ' The PackCentral stand-in's minimum supported version (Seed.xml) is 6000.
        Dim Client As New ClientInfo With {.RegistrationGuid = Guid.NewGuid(), .ApplicationVersion = 6000, .Entity = "AMM"}
        ' DestEntity is given here because the call goes straight to the service, not through the
        ' program's rating code.
        Dim Record As New RateCalculateRecord With {.AccountNumber = Account, .OriginEntity = "AMM", .OriginCity = "Amman", .OriginCountry = "JO", .DestEntity = "DXB",
            .DestCity = "Dubai", .DestCountryCode = "AE", .ProductGroup = "EXP", .ProductType = "PPX", .Weight = 2.5, .WeightUnit = "KG", .PickupDate = Date.Today}
        ' A channel built directly on the 6.0 contract over a plain BasicHttpBinding, bypassing
        ' the program's own services.
        Using V6 As New ServiceModel.ChannelFactory(Of CTSLib.Contract.IService_6_0)(New ServiceModel.BasicHttpBinding, "http://127.0.0.1/packcentral/Service_6_0.svc")
            ' A random registration GUID is used, so the rate is answered without a known
            ' installation. The version, 6000, is what is being tested.
            Dim Response = V6.CreateChannel().CalculateRateNew(Client, Record)
            ' Response.Description is shown if the call reports a failure.
            Assert.True(Response.Result, Response.Description)
        End Using
        ' The amount is read back from Record itself, which the call fills in.
        Assert.Equal(30.0, Record.Amount)
    End Sub

    ''' <summary>
    ''' The older contract's AddAccount for an installation the back office does not know adds no account,
    ''' and says so.
    ''' </summary>
    <Fact>
    Public Sub AddAccount_OfAnUnknownInstallation_IsReportedAsFailed()
        ' A newly generated GUID stands for an installation the back office has never registered.
        Dim Client As New ClientInfo With {.RegistrationGuid = Guid.NewGuid(), .ApplicationVersion = 6048, .Entity = "AMM"}
        Using V5 As New ServiceModel.ChannelFactory(Of CTSLib.Contract.IService_5_0)(New ServiceModel.BasicHttpBinding, "http://127.0.0.1/packcentral/Service_5_0.svc")
            ' The refusal arrives as Result False on the response, not as a fault.
            Assert.False(V5.CreateChannel().AddAccount(Client, "100300", "8765", "AMM", New AddAccountRecord With {.CountryCode = "JO"}).Result)
        End Using
    End Sub

End Class
