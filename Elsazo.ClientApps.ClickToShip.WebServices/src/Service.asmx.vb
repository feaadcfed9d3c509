Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml

<System.Web.Services.WebService(Namespace:="http://tempuri.org/")>
<System.Web.Services.WebServiceBinding(conformsTo:=WsiProfiles.BasicProfile1_1)>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class Service

    Inherits System.Web.Services.WebService
    ''' <summary>
    ''' Class-level connection object used by RemoveAccount and AddAccount. Each of them passes it
    ''' to ValidateExistingCustomer by value, so that call does not change it. Each then sets it to
    ''' a new DBLib.External connection before running its own SQL.
    ''' </summary>
    Dim objDBPack = New Object
    Dim objDBX
    ''' <summary>
    ''' Builds a &lt;Locations&gt; document with one &lt;Location&gt; child per row returned by
    ''' AddressLib's GetEntityLocationsRs. The lookup is filtered only by country code, and the
    ''' caller's code is echoed into every row. On any failure the error is logged and an empty
    ''' string is returned, not a SOAP fault.
    ''' </summary>
    <WebMethod()>
    Public Function GetCountryLocations(CountryCode As String) As String
        Dim objAddressLib = New Object
        Dim rs As ADODB.Recordset
        Dim xmlDOM As XmlDocument = New XmlDocument
        Dim xmlLocations As XmlElement
        Dim XMLRoot As XmlNode
        Try
            objAddressLib = CreateObject("AddressLib.Main")

            LogDebug("GetCountryLocations: objaddress.GetEntityLocationsRs(, , , ," & CountryCode & ")")

            ' The country code is the fifth positional argument. The four empty slots before it
            ' leave those optional parameters at their defaults.
            rs = objAddressLib.GetEntityLocationsRs(, , , , CountryCode)
            xmlLocations = xmlDOM.CreateElement("Locations")
            ' LoadXml replaces the whole document, so the root used for appending has to be read
            ' after this call. The element created just above is not attached to anything.
            xmlDOM.LoadXml("<Locations></Locations>")
            xmlLocations = xmlDOM.DocumentElement

            While (Not rs.EOF)
                ' AddNode's return value becomes the parent for the field nodes below, so each
                ' row's fields stay grouped under their own <Location>.
                XMLRoot = AddNode(xmlDOM, xmlLocations, "Location")

                AddNode(xmlDOM, XMLRoot, "Country_Code", CountryCode)
                ' A null or empty column becomes a single space, so each element always has some
                ' text. For example, a null PostCode is written as <Post_Code> </Post_Code>.
                AddNode(xmlDOM, XMLRoot, "Post_Code", IIf(Null2EmptyString(rs.Fields("PostCode").Value) = "", " ", Null2EmptyString(rs.Fields("PostCode").Value)))
                AddNode(xmlDOM, XMLRoot, "Location_Name", IIf(Null2EmptyString(rs.Fields("LocationName").Value) = "", " ", Null2EmptyString(rs.Fields("LocationName").Value)))
                AddNode(xmlDOM, XMLRoot, "Location_Code", IIf(Null2EmptyString(rs.Fields("LocationCode").Value) = "", " ", Null2EmptyString(rs.Fields("LocationCode").Value)))
                ' Location_Group and Charge_Code have no source column and are always written as a
                ' single space.
                AddNode(xmlDOM, XMLRoot, "Location_Group", " ")
                AddNode(xmlDOM, XMLRoot, "Charge_Code", " ")

                ' Without this advance the EOF test never changes and the loop never ends.
                rs.MoveNext()

            End While

            Return xmlDOM.OuterXml.ToString


        Catch ex As Exception
            ' This method, TrackWaybill and ManifestWaybills report failure without rethrowing: an
            ' empty string here and in TrackWaybill, a logged error only in ManifestWaybills. The
            ' other web methods here rethrow, so their callers get a SOAP fault.
            LogExceptions("GetCountryLocations", ex.ToString)
            Return ""
        Finally
            ' The Finally block runs after the Return statements too, so the COM object is
            ' released on both success and failure.
            Marshal.FinalReleaseComObject(objAddressLib)
        End Try

    End Function
    ''' <summary>
    ''' Passes the tracking request to PackCentral2.Main.TrackWaybill, adding the fixed extra
    ''' arguments 0 and False. The late-bound result is returned as the response string, and an
    ''' empty string is returned on error.
    ''' </summary>
    <WebMethod()>
    Public Function TrackWaybill(CustomerGUID As String, Entity As String, AWB As String) As String
        Dim objPackCentral = Nothing
        Try
            Dim xmlResult As XmlDocument = New XmlDocument

            objPackCentral = CreateObject("PackCentral2.Main")

            Return objPackCentral.TrackWaybill(CustomerGUID, Entity, AWB, 0, False)

        Catch ex As Exception
            LogExceptions("TrackWaybill", ex.ToString)
            Return ""
        Finally
            Marshal.FinalReleaseComObject(objPackCentral)
        End Try
    End Function


    ''' <summary>
    ''' Forwards registration to PackCentral2.Tx. Entity, ValidationResult and TXResult are ByRef,
    ''' so ASMX sends back whatever values the COM call leaves in them as part of the SOAP response.
    ''' </summary>
    <WebMethod()>
    Public Function RegisterCustomer(AccountNumber As String, PINNumber As String, CountryCode As String, ByRef Entity As String, ByRef ValidationResult As String, ByRef TXResult As Boolean) As String
        Dim rs As New ADODB.Recordset
        Dim objPackRegTX = Nothing
        Try
            objPackRegTX = CreateObject("PackCentral2.Tx")
            Return objPackRegTX.RegisterCustomer(AccountNumber, PINNumber, CountryCode, Entity, ValidationResult, TXResult)

        Catch ex As Exception
            ' On an exception the caller still gets a normal response: TXResult is False and the
            ' return value is the exception message, not a fault.
            TXResult = False
            LogExceptions("RegisterCustomer", ex.ToString)
            Return ex.Message
        Finally
            Marshal.FinalReleaseComObject(objPackRegTX)
        End Try
    End Function

    ''' <summary>
    ''' Prices a shipment described by a &lt;CalculateRateSheet&gt; XML document. If the Account
    ''' element matches a customer, a charge row is built and priced through AlbeRelAcc's
    ''' account-specific path. Otherwise the published rate for the route and weight is used. Both
    ''' paths return &lt;Charges&gt; with Amount and Currency.
    ''' </summary>
    <WebMethod()>
    Public Function CalculateHAWBCharges(HAWBDetails As String) As String
        Dim xmlDOM As XmlDocument = New XmlDocument
        Dim xmlCalculateRateSheet As XmlNode
        Dim xmlCharges As XmlNode
        Dim xmlAccounts As XmlNode
        Dim objAlbeRelAcc = Nothing
        ' The recordset created here is replaced by the one from GetChargeRS(-1). That recordset
        ' then serves as the buffer row passed to the charge calls.
        Dim objADO As ADODB.Recordset = New ADODB.RecordsetClass
        Dim calculateResult As Boolean
        Dim CurrencyCode As String
        Dim LocationCode As String = ""
        Dim strDestLocationCode As String
        Dim objCentralCRM As Object = Nothing
        Dim objAddressLib As Object = Nothing
        Dim rs As ADODB.Recordset
        Dim CustID As Long
        Dim xmlOutPut As XmlDocument = New XmlDocument

        Try

            objCentralCRM = CreateObject("CentralCRM.CustomerInfo")
            objAlbeRelAcc = CreateObject("AlbeRelAcc.Main")
            objAddressLib = CreateObject("AddressLib.Main")
            xmlDOM.LoadXml(HAWBDetails)
            xmlCalculateRateSheet = xmlDOM.SelectSingleNode("CalculateRateSheet")

            ' SelectSingleNode returns Nothing for a missing element. Any absent child used below
            ' (Account, OriginEntity and so on) therefore raises a NullReferenceException, which
            ' is logged and rethrown.
            objADO = objAlbeRelAcc.GetChargeRS(-1)

            ' CustID works as a flag: -1 means no account number was given or the CRM lookup found
            ' no row. In that case the customer-specific branch below is skipped.
            If xmlCalculateRateSheet.SelectSingleNode("Account").InnerText <> "" Then
                rs = objCentralCRM.GetCustomerInfo(xmlCalculateRateSheet.SelectSingleNode("Account").InnerText, xmlCalculateRateSheet.SelectSingleNode("OriginEntity").InnerText)
                If (Not rs.EOF) Then
                    CustID = CLng(rs.Fields("Cust_ID").Value)
                Else
                    CustID = -1
                End If

            Else
                CustID = -1
            End If

            ' A blank or whitespace-only DestEntity is resolved from destination country and city.
            ' Otherwise it is used as given. The result goes into the Destination field of the
            ' charge row.
            If Trim(xmlCalculateRateSheet.SelectSingleNode("DestEntity").InnerText) = "" Then
                LocationCode = objAddressLib.GetEntityCodesByCity(xmlCalculateRateSheet.SelectSingleNode("DestCountryCode").InnerText, xmlCalculateRateSheet.SelectSingleNode("DestCity").InnerText)
            Else
                LocationCode = xmlCalculateRateSheet.SelectSingleNode("DestEntity").InnerText
            End If

            If CustID <> -1 Then

                ' A new row is appended to the charge recordset, and every field the charge calls
                ' read is filled from the request. The whole recordset is then handed to
                ' IdentifyHAWBChargeAccount and CalculateHAWBCharge.
                objADO.AddNew()
                objADO.Fields("Status").Value = 0

                LogDebug("filling payment details" & xmlCalculateRateSheet.SelectSingleNode("Account").InnerText & " " & xmlCalculateRateSheet.SelectSingleNode("OriginEntity").InnerText)
                objADO.Fields("ChargeCode").Value = "PPC"
                objADO.Fields("Payment").Value = "P"
                objADO.Fields("Entity").Value = xmlCalculateRateSheet.SelectSingleNode("OriginEntity").InnerText
                objADO.Fields("AccountID").Value = CustID
                objADO.Fields("PaymentType").Value = ""
                objADO.Fields("Destination").Value = LocationCode
                objADO.Fields("DestCountry").Value = xmlCalculateRateSheet.SelectSingleNode("DestCountryCode").InnerText
                objADO.Fields("DestZipCode").Value = xmlCalculateRateSheet.SelectSingleNode("DestZipCode").InnerText
                objADO.Fields("DestState").Value = xmlCalculateRateSheet.SelectSingleNode("DestState").InnerText
                objADO.Fields("DestCity").Value = xmlCalculateRateSheet.SelectSingleNode("DestCity").InnerText
                objADO.Fields("Origin").Value = xmlCalculateRateSheet.SelectSingleNode("OriginEntity").InnerText
                objADO.Fields("OriginCountry").Value = xmlCalculateRateSheet.SelectSingleNode("OriginCountryCode").InnerText
                objADO.Fields("OriginCity").Value = xmlCalculateRateSheet.SelectSingleNode("OriginCity").InnerText
                objADO.Fields("OriginState").Value = xmlCalculateRateSheet.SelectSingleNode("OriginState").InnerText
                objADO.Fields("OriginZipCode").Value = xmlCalculateRateSheet.SelectSingleNode("OriginZipCode").InnerText
                objADO.Fields("AWB").Value = -1234
                objADO.Fields("OriginLocationCode").Value = ""
                objADO.Fields("DestinationLocationCode").Value = ""
                If Null2EmptyString(xmlCalculateRateSheet.SelectSingleNode("Account").InnerText) <> "" Then
                    objADO.Fields("ShipperNumber").Value = Null2EmptyString(xmlCalculateRateSheet.SelectSingleNode("Account").InnerText)
                End If
                objADO.Fields("Type").Value = xmlCalculateRateSheet.SelectSingleNode("ProductType").InnerText
                objADO.Fields("Weight").Value = xmlCalculateRateSheet.SelectSingleNode("Weight").InnerText
                objADO.Fields("Unit").Value = xmlCalculateRateSheet.SelectSingleNode("WeightUnit").InnerText
                objADO.Fields("Services").Value = ""
                objADO.Fields("PrepaidRangeID").Value = 0
                objADO.Fields("Route").Value = ""
                objADO.Fields("TransactionDate").Value = Now
                objADO.Fields("Linehauler").Value = ""
                objADO.Fields("PickupDate").Value = xmlCalculateRateSheet.SelectSingleNode("PickupDate").InnerText
                objADO.Fields("Currency").Value = ""
                objADO.Fields("ProductGroup").Value = xmlCalculateRateSheet.SelectSingleNode("ProductGroup").InnerText
                objADO.Fields("HAWBID").Value = 0
                objADO.Fields("Pieces").Value = 1
                objADO.Fields("Services").Value = ""
                objADO.Fields("PrepaidRangeID").Value = 0
                calculateResult = True
                ' If no charge account is identified, xmlOutPut is never loaded. The method then
                ' returns the OuterXml of an empty document, which is an empty string.
                calculateResult = objAlbeRelAcc.IdentifyHAWBChargeAccount(objADO)


                If calculateResult Then
                    xmlOutPut.LoadXml("<Charges></Charges>")
                    xmlCharges = xmlOutPut.DocumentElement
                    ' Amount and Currency are read back from objADO afterwards, so the
                    ' calculation's output is expected in this same row.
                    calculateResult = objAlbeRelAcc.CalculateHAWBCharge(objADO)

                End If


                ' If identification succeeded but calculation failed, the bare <Charges></Charges>
                ' root is returned. Either way the method returns here, so the published-rate path
                ' below runs only when CustID is -1.
                If calculateResult = True Then
                    CurrencyCode = Null2EmptyString(objADO.Fields("Currency").Value)
                    ' FormatNumber rounds to three decimals using the current culture. For
                    ' example, 12.5 gives "12.500", and 1234.5 gives "1,234.500" under en-US
                    ' settings.
                    AddNode(xmlOutPut, xmlCharges, "Amount", FormatNumber(EmptyString2Zero(Null2EmptyString(objADO.Fields("Amount").Value)), 3))
                    AddNode(xmlOutPut, xmlCharges, "Currency", CurrencyCode)
                    Return xmlOutPut.OuterXml.ToString()
                Else
                    Return xmlOutPut.OuterXml.ToString()

                End If

            End If

            ' The published rate is computed only from the route, weight, unit and product type in
            ' the request. No customer data is used.
            objADO = objAlbeRelAcc.CalculatePublishedRate(xmlCalculateRateSheet.SelectSingleNode("OriginCountryCode").InnerText, xmlCalculateRateSheet.SelectSingleNode("DestCountryCode").InnerText, xmlCalculateRateSheet.SelectSingleNode("Weight").InnerText, xmlCalculateRateSheet.SelectSingleNode("WeightUnit").InnerText, xmlCalculateRateSheet.SelectSingleNode("ProductType").InnerText, xmlCalculateRateSheet.SelectSingleNode("OriginCity").InnerText, xmlCalculateRateSheet.SelectSingleNode("DestCity").InnerText, xmlCalculateRateSheet.SelectSingleNode("OriginZipCode").InnerText, xmlCalculateRateSheet.SelectSingleNode("DestZipCode").InnerText, xmlCalculateRateSheet.SelectSingleNode("OriginState").InnerText, xmlCalculateRateSheet.SelectSingleNode("DestState").InnerText, strDestLocationCode)

            ' Only the first row of the published-rate recordset is used. With no rows, the miss
            ' is logged and the empty document's OuterXml is returned, which is an empty string.
            If Not objADO.EOF Then
                xmlOutPut.LoadXml("<Charges></Charges>")

                xmlCharges = xmlOutPut.DocumentElement
                CurrencyCode = Null2EmptyString(objADO.Fields("Currency").Value)

                AddNode(xmlOutPut, xmlCharges, "Amount", FormatNumber(EmptyString2Zero(Null2EmptyString(objADO.Fields("Amount").Value)), 3))
                AddNode(xmlOutPut, xmlCharges, "Currency", CurrencyCode)
                Return xmlOutPut.OuterXml.ToString()
            Else
                LogExceptions("CalculateHAWBCharges", "No Record found")
                Return xmlOutPut.OuterXml.ToString()

            End If
        Catch ex As Exception
            LogExceptions("CalculateHAWBCharges", ex.ToString)
            ' The exception is logged and rethrown, so the client gets a SOAP fault. The Finally
            ' block still releases all three COM objects.
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objCentralCRM)
            Marshal.FinalReleaseComObject(objAlbeRelAcc)
            Marshal.FinalReleaseComObject(objAddressLib)
        End Try
    End Function

    ''' <summary>
    ''' Lists the CRM accounts linked to a visitor token. The visitor's CRMCustID custom properties
    ''' are read as XML, and each CustomProperties/CRMCustID element is looked up in CRM. An
    ''' &lt;Account&gt; with Number and Name is then appended for each one. With no such elements
    ''' the result is an empty &lt;LinkedAccounts&gt;&lt;/LinkedAccounts&gt;.
    ''' </summary>
    <WebMethod()>
    Public Function GetLinkedAccounts(TokenGUID As String) As String
        Dim objVisitor = New Object
        Dim strAccountsList As String
        Dim xmlDOM As XmlDocument = New XmlDocument
        Dim xmlProperties As XmlDocument = New XmlDocument
        Dim xmlNote As XmlNode
        Dim xmlCustomProperty As XmlNodeList
        Dim xmlLinkedAccounts As XmlElement
        Dim objCentralCRM As Object = New Object
        Dim rs As ADODB.Recordset = New ADODB.RecordsetClass
        Dim xmlLinkedAccount As XmlNode
        Try
            strAccountsList = ""
            Dim strProperty As String = ""
            Dim strTemp As String = ""

            objCentralCRM = CreateObject("CentralCRM.CustomerInfo")
            objVisitor = CreateObject("VisitorsLib.Main")
            LogDebug("objVisitor.GetCustomProps(" & TokenGUID & ",""CRMCustID"")")
            strTemp = objVisitor.GetCustomProps(TokenGUID, "CRMCustID")
            strProperty = strTemp
            ' The property string is logged between two b characters, so an empty value shows as
            ' "bb" in the log.
            LogDebug("Loading xml..b" & strProperty & "b")
            xmlProperties.LoadXml(strProperty)
            xmlCustomProperty = xmlProperties.SelectNodes("CustomProperties/CRMCustID")
            xmlDOM.LoadXml("<LinkedAccounts></LinkedAccounts>")
            xmlLinkedAccounts = xmlDOM.DocumentElement
            Dim strCustName As String = ""
            Dim strAccountNumber As String

            For Each xmlNote In xmlCustomProperty
                ' The id is passed as the third positional argument of GetCustomerInfo, and the
                ' first two are left out. Only the current, first row of the result is read.
                rs = objCentralCRM.GetCustomerInfo(, , xmlNote.InnerText)

                ' If the lookup returns no row, reading Fields at EOF raises an error. A DBNull
                ' value also cannot be assigned to a String. Either case ends in the logged and
                ' rethrown exception.
                strCustName = rs.Fields("Cust_Name").Value
                strAccountNumber = rs.Fields("Cust_CustomerNo").Value

                xmlLinkedAccount = AddNode(xmlDOM, xmlLinkedAccounts, "Account")
                AddNode(xmlDOM, xmlLinkedAccount, "Number", strAccountNumber)
                AddNode(xmlDOM, xmlLinkedAccount, "Name", strCustName)

            Next

            Return xmlDOM.OuterXml.ToString()

        Catch ex As Exception

            LogExceptions("GetLinkedAccounts", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objCentralCRM)
            Marshal.FinalReleaseComObject(objVisitor)
        End Try

    End Function

    ''' <summary>
    ''' Gets a block of waybill numbers from PackCentral2.Tx, adding a fixed False argument.
    ''' Product, ServiceType and WaybillCount are Short, so values above 32767 are rejected when the
    ''' SOAP request is deserialized.
    ''' </summary>
    <WebMethod()>
    Public Function GetWaybillRange(CustomerGUID As String, Entity As String, Product As Short, ServiceType As Short, WaybillCount As Short) As String
        Dim objPackRegTX = Nothing

        Try
            objPackRegTX = CreateObject("PackCentral2.Tx")
            LogDebug("Call GetWaybillRange, CustGUID:" & CustomerGUID & " ,Entity: " & Entity)
            Return objPackRegTX.GetWaybillRange(CustomerGUID, Entity, Product, ServiceType, WaybillCount, False)

        Catch ex As Exception
            LogExceptions("GetWaybillRange", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objPackRegTX)
        End Try

    End Function

    ''' <summary>
    ''' Registers one waybill through PackCentral2.Tx. ValidationResult and TXResult are ByRef and
    ''' are returned to the SOAP caller with whatever the COM call sets.
    ''' </summary>
    <WebMethod()>
    Public Function RegisterWaybill(CustomerGUID As String, Entity As String, Product As Integer, ServiceType As Integer, Waybill As String, ByRef ValidationResult As String, ByRef TXResult As Boolean) As String
        Dim objPackRegTX = Nothing
        Try
            objPackRegTX = CreateObject("PackCentral2.Tx")
            ' A missing or empty ValidationResult is given the default 19 before the call. The
            ' Integer becomes the string "19" by implicit conversion.
            If String.IsNullOrEmpty(ValidationResult) Then ValidationResult = 19

            Return objPackRegTX.RegisterWaybill(CustomerGUID, Entity, Product, ServiceType, Waybill, ValidationResult, TXResult)

        Catch ex As Exception
            TXResult = False
            LogExceptions("RegisterWaybill", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objPackRegTX)
        End Try
    End Function

    ''' <summary>
    ''' Manifests waybills through PackCentral2.Tx. Exceptions are logged and not rethrown, so the
    ''' caller can learn the outcome only from the ByRef TXResult.
    ''' </summary>
    <WebMethod()>
    Public Sub ManifestWaybills(CustomerGUID As String, Manifest As String, Waybills As String, ByRef TXResult As Boolean)
        Dim objPackRegTX = Nothing
        Try
            objPackRegTX = CreateObject("PackCentral2.Tx")
            objPackRegTX.ManifestWaybills(CustomerGUID, Manifest, Waybills, TXResult)
        Catch ex As Exception
            LogExceptions("ManifestWaybills", ex.ToString)
        Finally
            Marshal.FinalReleaseComObject(objPackRegTX)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards a pickup request and its waybills to PackCentral2.Tx and returns its string result.
    ''' TxResult is ByRef and goes back to the caller.
    ''' </summary>
    <WebMethod()>
    Public Function LogPickupRequest(CustomerGUID As String, PickupRequest As String, Waybills As String, ByRef TxResult As Boolean) As String
        Dim objPackTX = Nothing
        Try
            objPackTX = CreateObject("PackCentral2.Tx")
            Return objPackTX.LogPickupRequest(CustomerGUID, PickupRequest, Waybills, TxResult)
        Catch ex As Exception
            LogExceptions("LogPickupRequest", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objPackTX)
        End Try
    End Function
    ''' <summary>
    ''' Checks that a registration GUID exists in Pack_Registrations. It opens its own
    ''' DBLib.External connection using the PACK/Server and PACK/Database settings. The objDBPack
    ''' parameter is ByVal and is overwritten here, so the caller's object is never used or changed.
    ''' With RaiseError True, an unknown GUID throws instead of returning False.
    ''' </summary>
    Private Function ValidateExistingCustomer(objDBPack As Object, CustGUID As String, Optional RaiseError As Boolean = False) As Boolean
        Dim rs As New ADODB.Recordset
        Dim objExternalConfig As Object = New Object

        Try
            'database calls
            objExternalConfig = CreateObject("Settings.External")
            objExternalConfig.Init("PACK")

            objDBPack = CreateObject("DBLib.External")
            objDBPack.Init(objExternalConfig.GetValue("PACK/Server"), objExternalConfig.GetValue("PACK/Database"))

            ' Single quotes in the GUID are doubled before concatenation, so a value like ab'c is
            ' sent as 'ab''c'.
            rs = objDBPack.GetRS("SELECT * from Pack_Registrations WITH (NOLOCK) where Regs_PackRegGUID='" & Replace(CustGUID, "'", "''") & "'", , False)

            If CBool(rs.RecordCount = 0) Then
                If RaiseError = True Then Throw New Exception("Invalid registration idetifier.")
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            LogExceptions("ValidateExistingCustomer", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objExternalConfig)
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the Entities table has a row for the code with Type 1 and SubType 1. The
    ''' code arrives as Object and is converted with CStr. Its quotes are doubled before it goes
    ''' into the SQL text.
    ''' </summary>
    <WebMethod()>
    Public Function IsPartner(EntityCode As Object) As Boolean
        Dim objDBLib As Object = New Object

        Try
            objDBLib = CreateObject("DBLib.Main")

            ' The late-bound GetRS result is cast to ADODB.Recordset, and only EOF is checked. Any
            ' matching row, or several, gives True.
            If CType(objDBLib.GetRS("SELECT Entity FROM Entities WITH (NOLOCK) WHERE Entity='" & Replace(CStr(EntityCode), "'", "''") & "' AND Type=1 AND SubType=1"), ADODB.Recordset).EOF = True Then
                Return False
            End If

            Return True

        Catch ex As Exception
            LogExceptions("IsPartner", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objDBLib)
        End Try
    End Function

    ''' <summary>
    ''' Builds an ADO recordset from XML text. The text is written into an in-memory ADODB.Stream,
    ''' and the recordset is opened from that stream.
    ''' </summary>
    Private Function GetRecordSetFromXML(strXML As String) As ADODB.Recordset
        Dim stream As ADODB.Stream = New ADODB.Stream() ' < as this will create the ADODB.Stream type
        Dim rs As ADODB.Recordset = New ADODB.Recordset()
        stream.Open()
        stream.WriteText(strXML)
        ' WriteText leaves the position at the end of the stream. Rewinding lets Recordset.Open
        ' read the XML from the start.
        stream.Position = 0
        rs.Open(stream)

        Return rs
    End Function


    ''' <summary>
    ''' Returns the next waybill number from AirwaybillLib.HAWBTxNew.GetNumber for the entity,
    ''' product and service. The late-bound result is converted with ToString.
    ''' </summary>
    <WebMethod()>
    Public Function GetWaybillNumber(SystemID As Integer, Product As Integer, Service As Integer, Entity As String) As String
        Dim objHAWBTrans = Nothing
        Try
            objHAWBTrans = CreateObject("AirwaybillLib.HAWBTxNew")
            Return objHAWBTrans.GetNumber(Entity, Product, Service).ToString
        Catch ex As Exception
            LogExceptions("GetWaybillNumber", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objHAWBTrans)
        End Try
    End Function

    ''' <summary>
    ''' Sets the Verified element of the first &lt;Account&gt; found anywhere in the input XML to
    ''' "1" or "0", and returns the whole document. Type "c" checks the ARCC status of the customer
    ''' found by number and country. Type "3" checks THRD status across every matching customer. Any
    ''' other Type leaves AccountVerified False, which gives "0".
    ''' </summary>
    <WebMethod()>
    Public Function ValidateAccount(CustomerInfo As String) As String
        Dim objCentralCRM As Object = New Object
        Dim rs As New ADODB.Recordset
        Dim strAccountNumber As String
        Dim strEntity As String
        Dim strCustomerInfo As String
        Dim xmlDOM As XmlDocument = New XmlDocument
        Dim xmlAccount As XmlNode
        Dim strAccountSubType As String
        Dim objAlbeRelAccounting As Object = New Object
        Dim CustID As Integer
        Dim strProductGroup As String = ""
        Dim AccountVerified As Boolean
        Try
            strEntity = ""

            objCentralCRM = CreateObject("CentralCRM.CustomerInfo")
            objAlbeRelAccounting = CreateObject("AlbeRelAcc.Main")

            xmlDOM.LoadXml(CustomerInfo)
            xmlAccount = xmlDOM.SelectSingleNode("//Account")

            strAccountNumber = xmlAccount.SelectSingleNode("Number").InnerText
            strAccountSubType = xmlAccount.SelectSingleNode("Type").InnerText
            strProductGroup = xmlAccount.SelectSingleNode("ProductGroup").InnerText

            ' For type "c" the Entity element is required. The Cust_ID found here is replaced
            ' below whenever GetCustomerInfo5 returns a row.
            If strAccountSubType = "c" Then
                strEntity = xmlAccount.SelectSingleNode("Entity").InnerText

                rs = objCentralCRM.GetCustomerInfo(strAccountNumber, strEntity)
                If Not rs.EOF Then
                    CustID = CInt(rs.Fields("Cust_ID").Value)
                Else
                    CustID = 0
                End If

            End If


            If strAccountSubType = "c" Then
                LogDebug("objCentralCRM.GetCustomerInfo5(" & strAccountNumber & "," & Trim(xmlAccount.SelectSingleNode("CountryCode").InnerText) & ")")
                ' The country code is trimmed before the lookup. If no row is found,
                ' AccountVerified stays False.
                rs = objCentralCRM.GetCustomerInfo5(strAccountNumber, Trim(xmlAccount.SelectSingleNode("CountryCode").InnerText))

                If rs.EOF Then
                    AccountVerified = False
                Else
                    CustID = CInt(rs.Fields("Cust_ID").Value)

                    LogDebug("CBool(objAlbeRelAccounting.GetCustomerStatus(" & CStr(CustID) & ", ARCC," & strProductGroup & ")")
                    AccountVerified = CBool(objAlbeRelAccounting.GetCustomerStatus(CustID, "ARCC", strProductGroup))
                End If

            ElseIf strAccountSubType = "3" Then

                rs = objCentralCRM.GetCustomerInfo5(strAccountNumber, Trim(xmlAccount.SelectSingleNode("CountryCode").InnerText))

                AccountVerified = False

                ' Every row is checked, and one row with THRD status is enough. For example, rows
                ' with results False, True and False give Verified "1".
                Do While Not rs.EOF
                    CustID = CInt(rs.Fields("Cust_ID").Value)
                    Dim strStatus As String = CStr(CustID)

                    If objAlbeRelAccounting.GetCustomerStatus(CustID, "THRD", strProductGroup) Then
                        AccountVerified = True
                    End If

                    rs.MoveNext()
                Loop
            End If

            LogDebug("Changing Verified Node to " & CStr(AccountVerified))

            ' Verified is written as "1" or "0". ValidateAddress writes "True" or "False" instead.
            xmlAccount.SelectSingleNode("Verified").InnerText = IIf(AccountVerified, "1", "0")

            Return xmlDOM.OuterXml.ToString

        Catch ex As Exception
            LogExceptions("ValidateAccount", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objCentralCRM)
            Marshal.FinalReleaseComObject(objAlbeRelAccounting)
        End Try
    End Function

    ''' <summary>
    ''' Validates the &lt;Address&gt; element of the input XML and returns the document with
    ''' Verified and ErrorMessage filled in. Only Type "1" or "2" is checked. Any other Type leaves
    ''' blnValid False, so Verified becomes "False" with an empty ErrorMessage.
    ''' </summary>
    <WebMethod()>
    Public Function ValidateAddress(strAdressInfo As String) As String
        Dim objAddressLib = New Object
        Dim strMessage As String = ""
        Dim strCountryCode As String = ""
        Dim strCity As String = ""
        Dim strZipCode As String = ""
        Dim strEntityCode As String = ""
        Dim strState As String = ""
        Dim xmlAddress As XmlNode
        Dim xmlDom As XmlDocument = New XmlDocument
        Dim blnValid As Boolean
        Dim intResult As Integer
        Dim intDomestic As Short

        Try
            xmlDom.LoadXml(strAdressInfo)

            objAddressLib = CreateObject("AddressLib.Main")
            xmlAddress = xmlDom.SelectSingleNode("Address")

            If xmlAddress.SelectSingleNode("Type").InnerText <> "" And (xmlAddress.SelectSingleNode("Type").InnerText = "2" Or xmlAddress.SelectSingleNode("Type").InnerText = "1") Then
                intDomestic = CType(xmlAddress.SelectSingleNode("Type").InnerText, Short)
                strCountryCode = xmlAddress.SelectSingleNode("CountryCode").InnerText
                strZipCode = xmlAddress.SelectSingleNode("ZipCode").InnerText
                strCity = xmlAddress.SelectSingleNode("City").InnerText
                strState = xmlAddress.SelectSingleNode("State").InnerText
                ' A blank Entity is resolved from country and city. The resolved code is written
                ' back only when the address validates.
                If xmlAddress.SelectSingleNode("Entity").InnerText <> "" Then
                    strEntityCode = xmlAddress.SelectSingleNode("Entity").InnerText
                Else

                    LogDebug("Getting entity codes: objAddressLib.GetEntityCodesByCity( " & strCountryCode & "," & strCity & ")")
                    strEntityCode = objAddressLib.GetEntityCodesByCity(strCountryCode, strCity)
                End If
                ' Building this log message also calls ResolveAddress1, so the resolver runs twice
                ' per request. The logged result comes from this first call, and the result used
                ' comes from the next statement.
                LogDebug("Resolving Address, country " & strCountryCode &
                         ", zip code " & strZipCode & ", city " & strCity & " resolve" &
                         objAddressLib.ResolveAddress1(strCountryCode, strZipCode, strCity, strState, strEntityCode))

                intResult = objAddressLib.ResolveAddress1(strCountryCode, strZipCode, strCity, strState, strEntityCode)

                ' Type 1 rejects only result codes 1 and 4; any other code is valid. For example,
                ' code 2 is accepted for Type 1 but gives "Zip code validation error" for Type 2.
                If intDomestic = 1 Then
                    If intResult = 1 Then
                        blnValid = False
                        strMessage = "Country Validation Error."
                    ElseIf intResult = 4 Then
                        blnValid = False
                        strMessage = "City validation error"
                    Else
                        blnValid = True
                    End If
                Else
                    ' For Type 2, a code other than 0, 1, 2, 4 or 8 matches no branch. blnValid
                    ' then stays False and ErrorMessage stays empty.
                    If intResult = 0 Then
                        blnValid = True
                    ElseIf intResult = 1 Then
                        strMessage = "Country Validation Error."
                        blnValid = False
                    ElseIf intResult = 2 Then
                        strMessage = "Zip code validation error"
                        blnValid = False
                    ElseIf intResult = 4 Then
                        blnValid = False
                        strMessage = "City validation error"
                    ElseIf intResult = 8 Then
                        blnValid = False
                        strMessage = "Entity validation error"
                    End If
                End If

            End If

            If blnValid Then
                xmlAddress.SelectSingleNode("CountryCode").InnerText = strCountryCode
                xmlAddress.SelectSingleNode("City").InnerText = strCity
                xmlAddress.SelectSingleNode("ZipCode").InnerText = strZipCode
                xmlAddress.SelectSingleNode("State").InnerText = strState
                ' Assigning the Boolean to InnerText converts it implicitly, so the element holds
                ' "True" or "False".
                xmlAddress.SelectSingleNode("Verified").InnerText = blnValid
                xmlAddress.SelectSingleNode("Entity").InnerText = strEntityCode
                xmlAddress.SelectSingleNode("ErrorMessage").InnerText = strMessage

            Else

                xmlAddress.SelectSingleNode("Verified").InnerText = blnValid
                xmlAddress.SelectSingleNode("ErrorMessage").InnerText = strMessage

            End If


            Return xmlDom.OuterXml.ToString

        Catch ex As Exception
            LogExceptions("ValidateAddress", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objAddressLib)
        End Try
    End Function
    ''' <summary>
    ''' Looks up postal code ranges for the CityLookup criteria. Each match is appended as a
    ''' &lt;MatchResult&gt; with City, State and ZipCode to the CityLookup element of the input
    ''' document itself.
    ''' </summary>
    <WebMethod()>
    Public Function CitiesLookup(strAddress As String) As String
        Dim objAddressLib = New Object
        Dim strCountryCode As String
        Dim strCity As String
        Dim strState As String
        Dim strZipCode As String
        Dim strLocationCode As String
        Dim strMessage As String
        Dim strWebMessage As String
        Dim cityRS As ADODB.Recordset
        Dim xmlResult As XmlDocument = New XmlDocument
        Dim xmlAddress As XmlDocument = New XmlDocument
        Dim xmlInfo As XmlNode
        Dim xmlMatch As XmlNode

        Try
            xmlAddress.LoadXml(strAddress)
            xmlInfo = xmlAddress.SelectSingleNode("CityLookup")
            strCountryCode = xmlInfo.SelectSingleNode("CountryCode").InnerText
            strCity = xmlInfo.SelectSingleNode("City").InnerText
            strState = xmlInfo.SelectSingleNode("State").InnerText
            strZipCode = xmlInfo.SelectSingleNode("ZipCode").InnerText

            objAddressLib = CreateObject("AddressLib.Main")
            cityRS = objAddressLib.GetPostCodeRS(strCountryCode, strCity, strState, strZipCode)

            If Not cityRS.EOF Then
                cityRS.MoveFirst()
                Do While Not cityRS.EOF

                    ' The ends of the range are compared after trimming. For example, prefix "AB"
                    ' with From "100" and To "199" gives "AB100 - AB199", while From and To both
                    ' "100" give "AB100".
                    If Trim(Null2EmptyString(cityRS.Fields("PostCodeFrom").Value)) <> Trim(Null2EmptyString(cityRS.Fields("PostCodeTo").Value)) Then
                        strLocationCode = Null2EmptyString(cityRS.Fields("PostCodePrefix").Value) & Null2EmptyString(cityRS.Fields("PostCodeFrom").Value) & " - " & Null2EmptyString(cityRS.Fields("PostCodePrefix").Value) & Null2EmptyString(cityRS.Fields("PostCodeTo").Value)
                    Else
                        strLocationCode = Null2EmptyString(cityRS.Fields("PostCodePrefix").Value) & Null2EmptyString(cityRS.Fields("PostCodeFrom").Value)
                    End If

                    xmlMatch = AddNode(xmlAddress, xmlInfo, "MatchResult")

                    AddNode(xmlAddress, xmlMatch, "City", Null2EmptyString(cityRS.Fields("CityName").Value))
                    AddNode(xmlAddress, xmlMatch, "State", Null2EmptyString(cityRS.Fields("StateCode").Value))
                    AddNode(xmlAddress, xmlMatch, "ZipCode", Null2EmptyString(strLocationCode))

                    cityRS.MoveNext()
                Loop

                ' With matches, only the CityLookup element is returned. Without matches, the
                ' whole document is returned, which differs only in top-level content such as an
                ' XML declaration.
                Return xmlInfo.OuterXml.ToString
            End If

            Return xmlAddress.OuterXml.ToString


        Catch ex As Exception
            LogExceptions("CitiesLookup", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objAddressLib)
        End Try
    End Function

    ''' <summary>
    ''' Compares the client's &lt;Component&gt; list with the SystemComponents table. Status 2 marks
    ''' a newer AvailableVersion and includes a URL. Status 1 marks a component that is current.
    ''' Status 3 marks a table component the client lacks, which is appended with CurrentVersion 0.
    ''' Client components missing from the table get no Status.
    ''' </summary>
    <WebMethod()>
    Public Function CheckForUpdates(CustomerGUID As String, SystemComponents As String) As String
        Dim xmlDOM As XmlDocument = New XmlDocument
        Dim xmlComponents As XmlNodeList
        Dim xmlComponent As XmlNode
        Dim xmlURLNode As XmlNode
        Dim xmlSystemComponent As XmlElement
        Dim rs As ADODB.Recordset
        Dim ComponentFound As Boolean
        Dim objExternalConfig = Nothing
        Dim objDBPack = Nothing

        Try
            ComponentFound = False
            xmlDOM.LoadXml(SystemComponents)
            xmlSystemComponent = xmlDOM.DocumentElement

            objExternalConfig = CreateObject("Settings.External")
            objExternalConfig.Init("PACK")

            objDBPack = CreateObject("DBLib.External")
            objDBPack.Init(objExternalConfig.GetValue("PACK/Server"), objExternalConfig.GetValue("PACK/Database"))

            ' The registration check throws for an unknown GUID, so this branch always runs when
            ' the method returns normally. The check opens its own connection, and the objDBPack
            ' created here serves the SELECT that follows.
            If ValidateExistingCustomer(objDBPack, CustomerGUID, True) Then
                rs = objDBPack.GetRS("SELECT * FROM SystemComponents")

                Do While Not rs.EOF
                    ' Components are re-selected for each table row, so nodes appended in earlier
                    ' iterations are included. A later row with the same Type and Name as an
                    ' appended node would match it.
                    xmlComponents = xmlDOM.SelectNodes("//Component")
                    ComponentFound = False

                    For Each xmlComponent In xmlComponents

                        LogDebug("Checking if component exists" & xmlComponent.SelectSingleNode("Type").InnerText)
                        If (rs.Fields("ComponentType").Value = xmlComponent.SelectSingleNode("Type").InnerText) And (rs.Fields("ComponentName").Value = xmlComponent.SelectSingleNode("Name").InnerText) Then
                            ComponentFound = True
                            ' CInt throws on a non-integer CurrentVersion, which surfaces as a
                            ' fault. For example, AvailableVersion 5 against CurrentVersion 3
                            ' gives Status 2, and against 5 gives Status 1.
                            If rs.Fields("AvailableVersion").Value > CInt(xmlComponent.SelectSingleNode("CurrentVersion").InnerText) Then


                                AddNode(xmlDOM, xmlComponent, "AvailableVersion", rs.Fields("AvailableVersion").Value)
                                AddNode(xmlDOM, xmlComponent, "URL", rs.Fields("URL").Value)
                                AddNode(xmlDOM, xmlComponent, "Status", 2)
                            Else
                                AddNode(xmlDOM, xmlComponent, "AvailableVersion", rs.Fields("AvailableVersion").Value)
                                AddNode(xmlDOM, xmlComponent, "Status", 1)
                            End If

                        End If
                    Next

                    If ComponentFound = False Then
                        xmlComponent = AddNode(xmlDOM, xmlSystemComponent, "Component")
                        AddNode(xmlDOM, xmlComponent, "Type", rs.Fields("ComponentType").Value)
                        AddNode(xmlDOM, xmlComponent, "Name", rs.Fields("ComponentName").Value)
                        AddNode(xmlDOM, xmlComponent, "AvailableVersion", rs.Fields("AvailableVersion").Value)
                        AddNode(xmlDOM, xmlComponent, "CurrentVersion", 0)
                        AddNode(xmlDOM, xmlComponent, "URL", rs.Fields("URL").Value)
                        AddNode(xmlDOM, xmlComponent, "Status", 3)
                    End If

                    rs.MoveNext()
                Loop
                Return xmlDOM.OuterXml.ToString

            End If


        Catch ex As Exception
            LogExceptions("CheckForUpdates", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objExternalConfig)
            Marshal.FinalReleaseComObject(objDBPack)

        End Try
    End Function

    ''' <summary>
    ''' Lists product types for a product group and route from Alberel.Main. Each row becomes a
    ''' &lt;Products&gt; element under &lt;ProductsList&gt;. With no rows the result is an empty
    ''' &lt;ProductsList&gt;&lt;/ProductsList&gt;.
    ''' </summary>
    <WebMethod()>
    Public Function GetProductTypes(ProductGroup As String, OriginEntity As String, DestinationEntity As String) As String
        Dim objAlbeRel

        Dim rs As New ADODB.Recordset
        Dim xmlDOM As XmlDocument = New XmlDocument
        Dim xmlProducts As XmlElement
        Dim xmlProductsLine As XmlNode

        Try

            objAlbeRel = CreateObject("Alberel.Main")

            rs = objAlbeRel.GetProductTypes(ProductGroup, OriginEntity, DestinationEntity, True)

            xmlDOM.LoadXml("<ProductsList></ProductsList>")
            xmlProducts = xmlDOM.DocumentElement

            ' Only a positive RecordCount enters the loop. MoveFirst makes sure iteration starts
            ' at the first row.
            If rs.RecordCount > 0 Then

                rs.MoveFirst()

                While (Not rs.EOF)

                    xmlProductsLine = AddNode(xmlDOM, xmlProducts, "Products")

                    AddNode(xmlDOM, xmlProductsLine, "Product_Code", Null2EmptyString(rs.Fields("ProductType").Value))
                    AddNode(xmlDOM, xmlProductsLine, "Product_Name", Null2EmptyString(rs.Fields("Description").Value))
                    AddNode(xmlDOM, xmlProductsLine, "Product_Description", Null2EmptyString(rs.Fields("CustomerDescription").Value))
                    AddNode(xmlDOM, xmlProductsLine, "Product_Dutiable", Null2EmptyString(rs.Fields("Dutiable").Value))
                    rs.MoveNext()
                End While
            End If

            Return xmlDOM.OuterXml.ToString

        Catch ex As Exception

            LogExceptions("GetProductTypes", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objAlbeRel)
        End Try
    End Function

    ''' <summary>
    ''' Lists services for a product group and route as &lt;Services&gt; elements under
    ''' &lt;ServicesList&gt;. Only DestinationEntity is trimmed before the lookup.
    ''' </summary>
    <WebMethod()>
    Public Function GetProductServices(ProductGroup As String, OriginEntity As String, DestinationEntity As String) As String
        Dim objAlbeRel = Nothing
        Dim rs As New ADODB.Recordset
        Dim xmlDOM As XmlDocument = New XmlDocument
        Dim xmlProducts As XmlElement
        Dim xmlServicesLine As XmlNode

        Try

            objAlbeRel = CreateObject("Alberel.Main")

            rs = objAlbeRel.GetProductServices(ProductGroup, OriginEntity, Trim(DestinationEntity), True)

            xmlDOM.LoadXml("<ServicesList></ServicesList>")
            xmlProducts = xmlDOM.DocumentElement

            If rs.RecordCount > 0 Then

                rs.MoveFirst()

                While (Not rs.EOF)

                    xmlServicesLine = AddNode(xmlDOM, xmlProducts, "Services")

                    AddNode(xmlDOM, xmlServicesLine, "Service", Null2EmptyString(rs.Fields("Service").Value))
                    AddNode(xmlDOM, xmlServicesLine, "ServiceName", Null2EmptyString(rs.Fields("CustomerDescription").Value))
                    AddNode(xmlDOM, xmlServicesLine, "CannotbeCombinedWSrv", Null2EmptyString(rs.Fields("CannotbeCombinedWSrv").Value))
                    AddNode(xmlDOM, xmlServicesLine, "CannotbeCombinedWProd", Null2EmptyString(rs.Fields("CannotbeCombinedWProd").Value))
                    rs.MoveNext()
                End While

            End If

            Return xmlDOM.OuterXml.ToString

        Catch ex As Exception
            LogExceptions("GetProductServices", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objAlbeRel)
        End Try
    End Function

    ''' <summary>
    ''' Unlinks a CRM account from a registration. The GUID is checked first, and the check throws
    ''' if it is unknown. The account's Cust_ID is then found by number and entity, and the matching
    ''' Pack_RegistrationsAccounts row is deleted. With no CRM row the function falls through and
    ''' returns the Boolean default, False.
    ''' </summary>
    <WebMethod()>
    Public Function RemoveAccount(CustGUID As String, AccountNumber As String, Entity As String) As Boolean
        Dim objExternalConfig As New Object
        Dim objCentralCRM As New Object
        Dim rs As ADODB.Recordset
        Dim strCustomerID As String

        Try
            If ValidateExistingCustomer(objDBPack, CustGUID, True) Then

                objExternalConfig = CreateObject("Settings.External")
                objExternalConfig.Init("PACK")

                objDBPack = CreateObject("DBLib.External")
                objDBPack.Init(objExternalConfig.GetValue("PACK/Server"), objExternalConfig.GetValue("PACK/Database"))

                objCentralCRM = CreateObject("CentralCRM.CustomerInfo")
                rs = objCentralCRM.GetCustomerInfo(AccountNumber, Entity)

                If rs.RecordCount > 0 Then
                    strCustomerID = rs.Fields("Cust_ID").Value

                    LogDebug("deleting " & strCustomerID)
                    ' Cust_ID is inserted into the SQL unquoted, as a numeric value. Only the GUID
                    ' has its quotes doubled.
                    objDBPack.ExecuteSQL("DELETE FROM Pack_RegistrationsAccounts WHERE PackRegGUID='" & Replace(CustGUID, "'", "''") & "' AND CRMCustomerID=" & strCustomerID)
                    Return True
                End If
            End If


        Catch ex As Exception
            LogExceptions("RemoveAccount", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objExternalConfig)
            Marshal.FinalReleaseComObject(objDBPack)
            Marshal.FinalReleaseComObject(objCentralCRM)
        End Try
    End Function

    ''' <summary>
    ''' Links a CRM account to a registration after the PIN is checked with ValidatePIN2. A row is
    ''' inserted only when the PIN is valid and GetCustomerInfo finds the customer. The PIN result
    ''' is returned either way, so True can come back without an insert when the lookup is empty.
    ''' </summary>
    <WebMethod()>
    Public Function AddAccount(CustGUID As String, AccountNumber As String, AccountPin As String, Entity As String) As Boolean
        Dim rs As ADODB.Recordset
        Dim AccountExists As Boolean
        Dim objExternalConfig = New Object
        Dim objCentralCRM = Nothing

        Try

            If ValidateExistingCustomer(objDBPack, CustGUID, True) Then

                objExternalConfig = CreateObject("Settings.External")
                objExternalConfig.Init("PACK")

                objDBPack = CreateObject("DBLib.External")
                objDBPack.Init(objExternalConfig.GetValue("PACK/Server"), objExternalConfig.GetValue("PACK/Database"))

                objCentralCRM = CreateObject("CentralCRM.CustomerInfo")
                AccountExists = CBool(objCentralCRM.ValidatePIN2(AccountNumber, Entity, AccountPin))

                rs = objCentralCRM.GetCustomerInfo(AccountNumber, Entity)

                If AccountExists AndAlso Not rs.EOF Then
                    ' VALUES has no column list, so the GUID and Cust_ID fill the table's columns
                    ' in declaration order. Existing links are not checked here.
                    objDBPack.ExecuteSQL("INSERT INTO Pack_RegistrationsAccounts VALUES ('" & Replace(CustGUID, "'", "''") & "'," & rs.Fields("Cust_ID").Value & ")")

                End If

                Return AccountExists
            End If

        Catch ex As Exception
            LogExceptions("AddAccount", ex.ToString)
            Throw ex
        Finally
            Marshal.FinalReleaseComObject(objExternalConfig)
            Marshal.FinalReleaseComObject(objCentralCRM)
        End Try
    End Function

End Class
