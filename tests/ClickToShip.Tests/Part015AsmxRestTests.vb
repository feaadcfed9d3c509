''' <summary>
''' 015's ASMX service, the support e-mail of a manifest that fails, and the short-code API, as their
''' callers reach them: SOAP posts to Service.asmx, WCF calls of the manifest operations, 006's
''' ShortCodeApiService. The services run as Part015WebServices starts them (host/start.sh).
''' </summary>
<Collection("LocalDatabases")>
Public Class Part015AsmxRestTests
    Implements IClassFixture(Of Part006Databases), IClassFixture(Of Part015WebServices)

    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Tempuri As XNamespace = "http://tempuri.org/"
    Private ReadOnly _Host As Part015WebServices

    Public Sub New(Databases As Part006Databases, Host As Part015WebServices)
        _Host = Host
        ' The settings of this class's databases, not those another class left in the program's cache.
        Using DB As New DBs.DBMain
            SettingsService.SaveSettings(DB.DB.SelectAll(Of SystemSettingRecord).Single)
        End Using
    End Sub

    Private Shared Function P(Name As String, Value As Object) As XElement
        Return New XElement(Tempuri + Name, Value)
    End Function

    ''' <summary>
    ''' A SOAP 1.1 call of the method as a client of the ASMX service posts it; the response element.
    ''' </summary>
    Private Shared Function SoapCall(Method As String, ParamArray Parameters As XElement()) As XElement
        Dim Envelope As New XElement(Soap + "Envelope", New XElement(Soap + "Body", New XElement(Tempuri + Method, Parameters)))
        Using Client As New Net.WebClient
            Client.Headers("Content-Type") = "text/xml; charset=utf-8"
            Client.Headers("SOAPAction") = """http://tempuri.org/" & Method & """"
            Return XDocument.Parse(Client.UploadString("http://127.0.0.1/packcentral/Service.asmx", Envelope.ToString())).Root.Element(Soap + "Body").Elements.First()
        End Using
    End Function

    Private Shared Function Result(Response As XElement) As String
        Return Response.Element(Tempuri + Response.Name.LocalName.Replace("Response", "Result")).Value
    End Function

    <Fact>
    Public Sub AsmxService_AnswersSoapCalls_FromTheCentralComponents()
        ' An installation registers for the account; its GUID then opens the calls that need one.
        Dim Registered = SoapCall("RegisterCustomer", P("AccountNumber", "100200"), P("PINNumber", "4321"), P("CountryCode", "JO"), P("Entity", ""), P("ValidationResult", ""), P("TXResult", False))
        Assert.Equal({"AMM", "true"}, {Registered.Element(Tempuri + "Entity").Value, Registered.Element(Tempuri + "TXResult").Value})
        Dim Registration = Result(Registered)

        Dim First = CLng(Result(SoapCall("GetWaybillNumber", P("SystemID", 1), P("Product", 1), P("Service", 0), P("Entity", "AMM"))))
        Assert.Equal(First + 1, CLng(Result(SoapCall("GetWaybillNumber", P("SystemID", 1), P("Product", 1), P("Service", 0), P("Entity", "AMM")))))

        Dim Tracking = XElement.Parse(Result(SoapCall("TrackWaybill", P("CustomerGUID", Registration), P("Entity", "AMM"), P("AWB", "40000123"))))
        Assert.Equal("PO-7781", Tracking.<HAWBDetails>.<Reference1>.Value)
        Assert.Equal({"Picked up", "In transit", "Delivery"}, Tracking...<TrackingCodeDescription>.Select(Function(o) o.Value))
        ' An installation the PACK database does not know is told nothing.
        Assert.Equal("", Result(SoapCall("TrackWaybill", P("CustomerGUID", Guid.NewGuid()), P("Entity", "AMM"), P("AWB", "40000123"))))

        ' Verified only where the account is charged (ARCC) for the product group.
        Dim Verified = Function(Number As String, Group As String) XElement.Parse(Result(SoapCall("ValidateAccount", P("CustomerInfo",
            $"<Account><Number>{Number}</Number><Type>c</Type><ProductGroup>{Group}</ProductGroup><Entity>AMM</Entity><CountryCode>JO</CountryCode><Verified /></Account>")))).<Verified>.Value
        Assert.Equal({"1", "1", "0"}, {Verified("100200", "EXP"), Verified("100300", "DOM"), Verified("100300", "EXP")})

        Dim Cities = XElement.Parse(Result(SoapCall("CitiesLookup", P("strAddress", "<CityLookup><CountryCode>JO</CountryCode><City>zar</City><State /><ZipCode /></CityLookup>"))))
        Dim Match = Assert.Single(Cities.<MatchResult>)
        Assert.Equal({"Zarqa", "ZA", "13110 - 13199"}, {Match.<City>.Value, Match.<State>.Value, Match.<ZipCode>.Value})

        ' Newer (2) with its URL, current (1), and one the client lacks added (3).
        Dim Components = XElement.Parse(Result(SoapCall("CheckForUpdates", P("CustomerGUID", Registration), P("SystemComponents",
            "<Components><Component><Type>1</Type><Name>ClickToShip</Name><CurrentVersion>6003</CurrentVersion></Component>" &
            "<Component><Type>2</Type><Name>MainDB</Name><CurrentVersion>6048</CurrentVersion></Component></Components>"))))
        Assert.Equal({"ClickToShip:2:6048:releases/ClickToShip.6048.zip", "MainDB:1:6048:", "GlobalDB:3:6049:releases/GlobalDB.6049.sql"},
                     Components.<Component>.Select(Function(o) $"{o.<Name>.Value}:{o.<Status>.Value}:{o.<AvailableVersion>.Value}:{o.<URL>.Value}"))
    End Sub

    <Fact>
    Public Sub Track_ReadsTheWaybillsUpdates_FromTheCentralSystems()
        Part015WebServicesTests.EnsureRegistered()
        Dim Request As New TrackRequestRecord With {.Type = "Waybill", .Parameters = "40000123"}

        Dim Updates = WaybillService.Track(Request)

        Assert.Equal({"Picked up", "In transit", "Delivery"}, Updates.Select(Function(o) o.ShipmentStatus))
        Assert.Equal({"40000123 PO-7781 2 Dubai, United Arab Emirates"}, Updates.Skip(2).Select(Function(o) $"{o.WaybillNo} {o.WaybillRef} {o.Pieces} {o.UpdateLocation}"))
        ' The older contract's service answers the same search from the same component.
        Dim Older As List(Of TrackResponseRecord) = Nothing
        Using V5 As New ServiceModel.ChannelFactory(Of CTSLib.Contract.IService_5_0)(New ServiceModel.BasicHttpBinding, "http://127.0.0.1/packcentral/Service_5_0.svc")
            Dim Response = V5.CreateChannel().TrackWaybill(SettingsService.GetClientInfo(), Request, Older)
            Assert.True(Response.Result, Response.Description)
        End Using
        Assert.Equal(Updates.Select(Function(o) o.ShipmentStatus & o.UpdateDateTime), Older.Select(Function(o) o.ShipmentStatus & o.UpdateDateTime))
    End Sub

    ''' <summary>
    ''' The first message in the stand-in's mail folder, not there before, with an attachment that holds
    ''' the marker.
    ''' </summary>
    Private Function WaitForMail(Before As ICollection(Of String), Marker As String) As XElement
        Dim Folder = IO.Path.Combine(_Host.HostFolder, "run", "mail")
        For Attempt = 1 To 200
            For Each FileName In IO.Directory.GetFiles(Folder, "*.xml").Except(Before)
                Dim Message = XElement.Load(FileName)
                If Message.Descendants.Where(Function(o) o.Name.LocalName = "FileContents").Any(Function(o) Text.Encoding.Default.GetString(Convert.FromBase64String(o.Value)).Contains(Marker)) Then Return Message
            Next
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub ManifestWaybills_ThatTheBackOfficeRefuses_SendsTheSupportEmail()
        Dim Before = IO.Directory.GetFiles(IO.Path.Combine(_Host.HostFolder, "run", "mail"), "*.xml")
        Dim Client As New ClientInfo With {.RegistrationGuid = Guid.NewGuid(), .ApplicationVersion = 6048, .Entity = "AMM"}
        Dim Markers = {"Manifest " & Guid.NewGuid().ToString("N"), "Manifest " & Guid.NewGuid().ToString("N")}
        ' A manifest without waybills, which the back office refuses, through both contracts.
        Using V6 As New ServiceModel.ChannelFactory(Of CTSLib.Contract.IService_6_0)(New ServiceModel.BasicHttpBinding, "http://127.0.0.1/packcentral/Service_6_0.svc"),
              V5 As New ServiceModel.ChannelFactory(Of CTSLib.Contract.IService_5_0)(New ServiceModel.BasicHttpBinding, "http://127.0.0.1/packcentral/Service_5_0.svc")
            V6.CreateChannel().ManifestWaybills(Client, New ManifestRecord With {.Name = Markers(0)}, New List(Of WaybillRecord))
            V5.CreateChannel().ManifestWaybills(Client, New ManifestRecord With {.Name = Markers(1)}, New List(Of WaybillRecord))
        End Using

        For Each Sent In {New With {.Marker = Markers(0), .Subject = "ClickToShip WS Shipments Failure"}, New With {.Marker = Markers(1), .Subject = "ClickToShip WS 5.0 Shipments Failure"}}
            Dim Message = WaitForMail(Before, Sent.Marker)
            Assert.NotNull(Message)
            Dim Values = Function(Name As String) Message.Descendants.Where(Function(o) o.Name.LocalName = Name).Select(Function(o) o.Value).ToList()
            ' The sender, then the one recipient.
            Assert.Equal({"webservice@shipping.example", "support@shipping.example"}, Values("EmailAddress"))
            Assert.Equal("764959bb-ff3c-45b0-9a0f-eb721e8a57bf", Values("Guid").Single())
            Dim Parameters = Message.Descendants.Single(Function(o) o.Name.LocalName = "Parameters").Elements.Select(Function(o) o.Value).ToList()
            Assert.Equal(Sent.Subject, Parameters(0))
            Assert.Contains("No waybills to manifest.", Parameters(1))
            Assert.Equal({"Manfiest.xml", "Shipments.xml"}, Values("FileName"))
        Next
    End Sub

    <Fact>
    Public Sub ShortCode_FillsTheReceiversAddress_AndTheCountriesFlagsComeFromTheGateway()
        Dim Waybill As New WaybillRecord With {.ShortCode = " wzvzrj ", .Rcpt_Country = "SA", .Rcpt_Addr1 = "Gate 3", .Rcpt_City = "", .Rcpt_Zip = ""}
        Dim Response As ShortCodeApiService.GetAddressResponse = Nothing

        Assert.True(ShortCodeApiService.ValidateShortCodeAndGetAddress(Waybill, Response))
        ShortCodeApiService.AppendAddressToWaybill(Waybill, Response)

        Assert.Equal({"2929 King Fahd Road, Al Olaya ~ Gate 3", "Riyadh", "12214"}, {Waybill.Rcpt_Addr1, Waybill.Rcpt_City, Waybill.Rcpt_Zip})
        ' The same code in another country is none.
        Assert.False(ShortCodeApiService.ValidateShortCodeAndGetAddress(New WaybillRecord With {.ShortCode = "WZVZRJ", .Rcpt_Country = "AE"}, Response))
        Assert.Equal("Short code not found", Response.Message)

        Assert.Equal({True, True, True, False, False}, {ShortCodeApiService.IsShortCodeEnabled("SA"), ShortCodeApiService.IsShortCodeEnforced("SA"),
                                                       ShortCodeApiService.IsShortCodeEnabled("AE"), ShortCodeApiService.IsShortCodeEnforced("AE"), ShortCodeApiService.IsShortCodeEnabled("JO")})
    End Sub

    ''' <summary>
    ''' The operation the desktop program manifests through is one-way as well: its failure goes to support too.
    ''' </summary>
    <Fact>
    Public Sub ManifestWaybillsWithCommercialInvoicesAndItems_ThatTheBackOfficeRefuses_SendsTheSupportEmail()
        Dim Before = IO.Directory.GetFiles(IO.Path.Combine(_Host.HostFolder, "run", "mail"), "*.xml")
        Dim Marker = "Manifest " & Guid.NewGuid().ToString("N")
        Using V6 As New ServiceModel.ChannelFactory(Of CTSLib.Contract.IService_6_0)(New ServiceModel.BasicHttpBinding, "http://127.0.0.1/packcentral/Service_6_0.svc")
            V6.CreateChannel().ManifestWaybillsWithCommercialInvoicesAndItems(New ClientInfo With {.RegistrationGuid = Guid.NewGuid(), .ApplicationVersion = 6048, .Entity = "AMM"},
                New ManifestRecord With {.Name = Marker}, New List(Of WaybillRecord), New Dictionary(Of String, Byte()), New Dictionary(Of String, List(Of WaybillItemRecord)))
        End Using

        Dim Message = WaitForMail(Before, Marker)
        Assert.NotNull(Message)
        Dim Parameters = Message.Descendants.Single(Function(o) o.Name.LocalName = "Parameters").Elements.Select(Function(o) o.Value).ToList()
        Assert.Equal("ClickToShip WS Shipments Failure", Parameters(0))
        Assert.Contains("No waybills to manifest.", Parameters(1))
    End Sub

    <Fact>
    Public Sub IsPartner_IsTrue_ForAPartnerEntity_AndFalseForTheOthers()
        ' EntityCode is an Object: the string goes with its type, as a client of the service sends it.
        Dim IsPartner = Function(Entity As String) Result(SoapCall("IsPartner", New XElement(Tempuri + "EntityCode", New XAttribute(XNamespace.Xmlns + "xsd", "http://www.w3.org/2001/XMLSchema"),
            New XAttribute(XNamespace.Get("http://www.w3.org/2001/XMLSchema-instance") + "type", "xsd:string"), Entity)))
        ' Beirut is the seeded partner; Amman is an own office, XYZ no entity at all.
        Assert.Equal({"true", "false", "false"}, {IsPartner("BEY"), IsPartner("AMM"), IsPartner("XYZ")})
    End Sub

    <Fact>
    Public Sub CalculateHAWBCharges_ForAProductWithoutARate_GivesNoAmount()
        Dim Charges = Function(ProductType As String) XElement.Parse(Result(SoapCall("CalculateHAWBCharges", P("HAWBDetails",
            "<CalculateRateSheet><Account>100200</Account><OriginEntity>AMM</OriginEntity><OriginCountryCode>JO</OriginCountryCode><OriginCity>Amman</OriginCity><OriginState /><OriginZipCode />" &
            "<DestEntity /><DestCountryCode>AE</DestCountryCode><DestCity>Dubai</DestCity><DestState /><DestZipCode /><ProductGroup>EXP</ProductGroup>" &
            $"<ProductType>{ProductType}</ProductType><Weight>2.5</Weight><WeightUnit>KG</WeightUnit><PickupDate>2025-01-02</PickupDate></CalculateRateSheet>"))))
        ' The account's own rate: 15 + 5 for each of 3 started kilograms.
        Assert.Equal("30.000", Charges("PPX").<Amount>.Value)
        ' Ground parcels (GPX) have no rate: the charge is not calculated, and no amount is made up.
        Assert.Empty(Charges("GPX").<Amount>)
    End Sub

End Class
