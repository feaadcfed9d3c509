' Supports the ClickToShip web service with small conversion, XML, logging, email and mapping
' routines that keep no state between calls; every member except ConvertCSVNumbersToXML is shared.
' Incoming XML is read with the node-value helpers, which turn a missing node into a default, and
' responses are built with AddNode and AddElement. Client data is checked against the central
' client service for a minimum version, logged through PLog records, and mapped field by field
' into PackCentral contract records for waybills, pickups and rate calculations. The waybill
' mapping also fills placeholder values, adds the CODS service when cash on delivery is set, and
' packs customs data into a JSON list.
Imports System.Web
Imports System.Runtime.InteropServices
Imports System.Xml

Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports System.Net.Http
Imports ClickToShipLib.ClickToShipDBs
Imports System.Security.Cryptography
Imports Elsazo.Content.Contracts
Imports Elsazo.AlbeRel.Dispatch.Contracts
Imports Elsazo.DbModels.SysData
Imports ClickToShipLib.cts2.Product
Imports Elsazo.Reach.Api.Contracts.Shipments
Imports Elsazo.Core
Imports Elsazo.ClientApps.Lib.Framework.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Logging.PLog
Imports System.ServiceModel
Imports Elsazo.ClientApps.ClickToShip.Lib.PLogs
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.AlbeRel.PackCentral.BusinessEntities
Imports Elsazo.OutboundEmail.Client.Contracts
Imports QuadetroCurrencyConversionService

Public Class Helpers

    Private Const MAX_HOSTNAME_LEN As Integer = 132
    Private Const MAX_DOMAIN_NAME_LEN As Integer = 132
    Private Const MAX_SCOPE_ID_LEN As Integer = 260
    Private Const MAX_ADAPTER_NAME_LENGTH As Integer = 260
    Private Const MAX_ADAPTER_ADDRESS_LENGTH As Integer = 8
    Private Const MAX_ADAPTER_DESCRIPTION_LENGTH As Integer = 132
    Private Const ERROR_BUFFER_OVERFLOW As Integer = 111
    Private Const MIB_IF_TYPE_ETHERNET As Integer = 6
    Private Const MIB_IF_TYPE_TOKENRING As Integer = 9
    Private Const MIB_IF_TYPE_FDDI As Integer = 15
    Private Const MIB_IF_TYPE_PPP As Integer = 23
    Private Const MIB_IF_TYPE_LOOPBACK As Integer = 24
    Private Const MIB_IF_TYPE_SLIP As Integer = 28
    ''' <summary>
    ''' Pounds per kilogram: multiplying 2 kg by this gives 4.40924 lb, and dividing pounds by it
    ''' goes back to kilograms.
    ''' </summary>
    Public Const WEIGHTCONVERSIONFACTOR As Single = 2.20462F


    ''' <summary>
    ''' Declare statements are implicitly shared, so this kernel32 call needs no Helpers instance
    ''' and returns the id of the process running the service.
    ''' </summary>
    Public Declare Function GetCurrentProcessId Lib "kernel32" () As Long

    ''' <summary>
    ''' A DBNull value becomes vbNullString, which VB string comparison treats as equal to ""; any
    ''' other value is converted to String on return. IIf evaluates both branches, so Data is always
    ''' read.
    ''' </summary>
    Public Shared Function Null2EmptyString(Data As Object) As String
        Return IIf(IsDBNull(Data), vbNullString, Data)
    End Function

    ''' <summary>
    ''' With no As clause the result is Object: blank or whitespace-only input gives the Integer 0,
    ''' and anything else comes back as the original untrimmed string, so " 5 " stays " 5 ".
    ''' </summary>
    Public Shared Function EmptyString2Zero(Data As String)
        Return IIf(Trim(Data) = vbNullString, 0, Data)
    End Function

    ''' <summary>
    ''' Appends a child element to ParentElement, or to the document root when no parent is given,
    ''' and can set an attribute on that same parent, not on the new child. The result is the new
    ''' element, or Nothing when NewTagName is empty. For example, AddNode(doc, row, "N", "5")
    ''' appends &lt;N&gt;5&lt;/N&gt; under row and returns it.
    ''' </summary>
    Public Shared Function AddNode(ByRef xmlDoc As XmlDocument, Optional ParentElement As XmlNode = Nothing, Optional NewTagName As String = "", Optional NewTagText As String = "",
                               Optional AttributeName As String = "", Optional AttributeValue As String = "") As XmlElement
        Dim xmlNode As XmlNode
        Dim xmlEl As XmlElement

        If ParentElement IsNot Nothing Then
            ' The parent must really be an element; any other node kind makes this cast throw
            ' InvalidCastException.
            xmlEl = CType(ParentElement, XmlElement)
        Else
            xmlEl = xmlDoc.DocumentElement
        End If

        If NewTagName <> "" Then
            ' The element is created with an empty namespace URI.
            xmlNode = xmlDoc.CreateNode(XmlNodeType.Element, NewTagName, "")
            If NewTagText <> "" Then xmlNode.InnerText = NewTagText
            xmlEl.AppendChild(xmlNode)
            AddNode = CType(xmlNode, XmlElement)
        End If

        ' Both the name and the value must be non-empty; with either empty, no attribute is
        ' written.
        If AttributeName <> "" And AttributeValue <> "" Then
            xmlEl.SetAttribute(AttributeName, AttributeValue)
        End If
    End Function

    ''' <summary>
    ''' A step of the ASMX service's work, at debug level in the service log.
    ''' </summary>
    Public Shared Sub LogDebug(Message As String)
        CoreLogger.Get(GetType(Service)).Debug(Message)
    End Sub

    Public Shared Sub LogExceptions(MethodName As String, Message As String, Optional CTSVersion As Integer = 6)

        ' The log source is the service name followed by the client version. For example, version
        ' 3 logs under "Elsazo.WebServices.ClickToShip3", with the message prefixed by the method
        ' name and a colon.
        Using mLogger = New PLogException(Nothing, MethodName & ": " & Message, "Elsazo.WebServices.ClickToShip" & CTSVersion)
            mLogger.Execute()
        End Using
    End Sub

    ''' <summary>
    ''' Turns a comma list into one R row per value, each holding an N element, so "1,2" gives
    ''' &lt;XMLDATA&gt;&lt;R&gt;&lt;N&gt;1&lt;/N&gt;&lt;/R&gt;&lt;R&gt;&lt;N&gt;2&lt;/N&gt;&lt;/R&gt;&lt;/XMLDATA&gt;
    ''' and "" gives a single row with an empty N. Values are inserted as they are, and this is the
    ''' only member that needs a Helpers instance.
    ''' </summary>
    Public Function ConvertCSVNumbersToXML(CSVData) As String
        ConvertCSVNumbersToXML = "<XMLDATA><R><N>" & Replace(CSVData, ",", "</N></R><R><N>") & "</N></R></XMLDATA>"
    End Function

    ''' <summary>
    ''' Sends a plain-text email to a single fixed recipient from a fixed sender. The body comes
    ''' from the template named by the GUID below, with Params passed in as its parameters. Each
    ''' dictionary entry becomes one attachment, built from the key and then the byte array.
    ''' </summary>
    Friend Shared Sub SendEmail(Params() As String, Attachments As Dictionary(Of String, Byte()))
        'Define the body of the email
        Dim Email As New Email()

        'Define list of addresses
        Dim Addresses As New List(Of Elsazo.OutboundEmail.Client.Contracts.Address)()

        Addresses.Add(New Elsazo.OutboundEmail.Client.Contracts.Address("support@shipping.example", ""))

        Email.ToAddresses = Addresses
        Email.CcAddresses = Nothing
        Email.BccAddresses = Nothing
        Email.Sender = New Elsazo.OutboundEmail.Client.Contracts.Address("webservice@shipping.example", "Shipping Net")
        Email.IsHTML = False
        'Define the attachments
        Email.Attachments = Attachments.Select(Function(a) New Elsazo.OutboundEmail.Client.Contracts.Attachment(a.Key, a.Value)).ToList()

        Dim TemplateData As New TemplateData()

        TemplateData.Guid = New Guid("764959BB-FF3C-45B0-9A0F-EB721E8A57BF")
        TemplateData.Parameters = Params
        TemplateData.TemplateType = Elsazo.OutboundEmail.Client.Enums.TemplateTypeEnum.UseTemplate

        Dim sender As New Elsazo.OutboundEmail.Client.SendEmailClientService()

        'Calling the send function
        sender.SendEmail(Email, TemplateData, 16, False)
    End Sub

    ''' <summary>
    ''' A missing node gives DefaultValue, but a node with empty text gives "". A positive FieldSize
    ''' caps the length: text "ABCDEFG" with FieldSize 3 gives "ABC", and with FieldSize 10 gives
    ''' the whole text. A FieldSize of zero or less returns the text unchanged.
    ''' </summary>
    Public Shared Function GetNodeTextValue(Node As XmlNode, Optional FieldSize As Long = 0, Optional DefaultValue As String = "") As String

        If Node Is Nothing Then
            Return DefaultValue
        End If

        If FieldSize > 0 Then
            ' Math.Min keeps Substring inside the text, so text shorter than FieldSize never
            ' throws.
            Return Node.InnerText.Substring(0, CInt(Math.Min(FieldSize, Node.InnerText.Length)))
        Else
            Return Node.InnerText
        End If
    End Function

    ''' <summary>
    ''' Returns DefaultValue both when the node is missing and when its text does not parse. For
    ''' example, "12.5" gives 12.5, while "abc" or empty text gives DefaultValue.
    ''' </summary>
    Public Shared Function GetNodeNumberValue(Node As XmlNode, Optional DefaultValue As Double = 0.0) As Double
        Dim retNumber As Double

        If Node Is Nothing Then
            Return DefaultValue
        End If


        ' Double.TryParse without a culture argument uses the current culture, so the decimal and
        ' group separators follow the server's regional settings.
        If Double.TryParse(Node.InnerText, retNumber) Then
            Return retNumber
        Else
            Return DefaultValue
        End If

    End Function

    ''' <summary>
    ''' Creates an element with no namespace, sets its text, appends it as the last child of
    ''' ParentNode and returns it, so calls can be chained to build nested XML. ParentNode must not
    ''' be Nothing.
    ''' </summary>
    Public Shared Function AddElement(ByRef Document As XmlDocument, ByRef ParentNode As XmlNode, Name As String, Optional InnerText As String = "") As XmlElement

        Dim newElement As XmlNode
        newElement = Document.CreateElement(Name)
        newElement.InnerText = InnerText
        ParentNode.AppendChild(newElement)
        Return newElement
    End Function


    ''' <summary>
    ''' Asks the central client service for the minimum supported application version of this entity
    ''' and registration. A new service client is opened for each check, and Using disposes it once
    ''' the comparison has been made.
    ''' </summary>
    Friend Shared Function ValidateVersion(ClientInfo As BusinessEntities.ClientInfo) As Boolean
        Using CTSCtx = New CoreClient(Of AlbeRel.PackCentral.Contracts.IClientService)(GetType(AlbeRel.PackCentral.Contracts.IClientService).FullName, Nothing, Nothing)
            ' The client passes when its version is the minimum or later.
            Return CTSCtx.Instance.GetAppMinSupportedVersion(ClientInfo.Entity, ClientInfo.RegistrationGuid) <= ClientInfo.ApplicationVersion
        End Using
    End Function

    ''' <summary>
    ''' Writes one PLog record of the client's details and the given activity code; Using disposes
    ''' the logger after Execute.
    ''' </summary>
    Friend Shared Sub LogClientInfo(ClientInfo As BusinessEntities.ClientInfo, Activity As Integer)
        Using PLogger = New PLogClientInfo(ClientInfo, Activity)
            PLogger.Execute()
        End Using
    End Sub

    ''' <summary>
    ''' Maps each client waybill to one central PackWaybillRecord, in input order, so an empty list
    ''' gives an empty list. Fields the client does not collect are sent as empty strings, zero or
    ''' False. Default weights, the recipient address rule, the CODS service and the customs JSON
    ''' are applied here, so any caller sending waybills to central gets the same rules.
    ''' </summary>
    Friend Shared Function ConvertToCentralWaybillRecord(UseAccountEntityAsOriginEntity As Boolean, AccountEntity As String, ClientWaybills As List(Of WaybillRecord), ApplicationVersion As Integer, PackRegistrationGuid As Guid) As List(Of AlbeRel.PackCentral.Contracts.PackWaybillRecord)
        Dim PackWaybills As List(Of AlbeRel.PackCentral.Contracts.PackWaybillRecord) = New List(Of AlbeRel.PackCentral.Contracts.PackWaybillRecord)()

        For Each W In ClientWaybills
            Dim P As AlbeRel.PackCentral.Contracts.PackWaybillRecord = New AlbeRel.PackCentral.Contracts.PackWaybillRecord()
            ' Third-party entity and country are copied only for payment method "3", but the
            ' third-party account number below is copied for every method.
            If W.Payment_method = "3" Then
                P.Thrd_Entity = W.AccountEntity
                P.Thrd_Country = W.Account_CountryCode
            End If
            P.Thrd_Acct_No = W.ThirdParty_Acc_No
            P.Rcpt_Acct_No = W.Rcpt_Acct_No
            ' Only an exact zero is replaced, so a chargeable weight of 0 is sent as 0.5 and a
            ' value of 2 stays 2; Weight below follows the same rule.
            P.Chargeable_Weight = If(W.Chargeable_Weight = 0, 0.5, W.Chargeable_Weight)
            P.COD_Currency = W.COD_Currency
            P.COD_Value = W.COD_Value
            P.Comments = W.Comments
            P.CreatedBy = ""
            P.Cube = 0
            P.CubeUnit = W.Volume_Unit
            P.Customs_Currency = W.Customs_Currency
            P.Customs_Value = W.Customs_Value
            P.Description_Of_Goods = W.Description_Of_Goods
            P.Dest_Entity = W.Dest_Code
            P.Dest_Location = ""
            P.Dimensions = "" ' We only need the total volume then unit.
            P.ExeVersion = ApplicationVersion
            P.ForeignHAWBNumber = ""
            P.Goods_OriginCountry = ""
            P.Manifest_ID = W.Manifest_ID
            P.No_of_Pieces = W.No_of_Pieces
            ' When the flag is set, every waybill in the batch takes the caller's AccountEntity as
            ' its origin, whatever its own Origin_Code is.
            P.Origin_Entity = If(UseAccountEntityAsOriginEntity, AccountEntity, W.Origin_Code)
            P.Origin_Location = "" ' Used when GetNextWaybill is called.
            P.Payment_method = W.Payment_method
            P.Product_Group = W.Product_Group
            P.Product_Type = W.Product
            ' Keeps the first address line at two or more meaningful characters. Null or empty
            ' becomes "Address", and "A" becomes "Address A". The length check trims, but the
            ' untrimmed text is appended, so " B " becomes "Address  B ".
            If String.IsNullOrEmpty(W.Rcpt_Addr1) Then
                P.Rcpt_Addr1 = "Address"
            ElseIf W.Rcpt_Addr1.Trim().Length < 2 Then
                P.Rcpt_Addr1 = "Address" + " " + W.Rcpt_Addr1
            Else
                P.Rcpt_Addr1 = W.Rcpt_Addr1
            End If
            P.Rcpt_Addr2 = ""
            P.Rcpt_Addr3 = ""
            P.Rcpt_City = W.Rcpt_City
            P.Rcpt_Country = W.Rcpt_Country
            P.Rcpt_Email = W.Rcpt_Email
            P.Rcpt_Fax = W.Rcpt_Fax
            P.Rcpt_Mobile = W.Rcpt_Phone2
            P.Rcpt_Name = W.Rcpt_Name
            P.Rcpt_Phone1 = W.Rcpt_Phone1
            P.Rcpt_Ref = W.Rcpt_Ref 'We may need to keep this and combine it with Rcpt_Ref_No as Rcpt_Ref2
            P.Rcpt_ContDept = W.Rcpt_Co_Dept
            P.Rcpt_Ref_No = ""
            P.Rcpt_Ref2 = ""
            P.Rcpt_State = "" 'We are not currently collecting this info on the Offline client, Web client makes this unmandotory.
            P.Rcpt_Zip = W.Rcpt_Zip
            P.Services = W.Services
            P.Ship_Date = W.Ship_Date
            P.Shpr_Acct_No = W.Shpr_Acct_No
            P.Shpr_Addr1 = W.Shpr_Addr1
            P.Shpr_City = W.Shpr_City
            P.Shpr_ContDept = W.Shpr_Dept
            P.Shpr_Country = W.Shpr_Country
            P.Shpr_Email = W.Shpr_Email
            P.Shpr_Fax = W.Shpr_Fax
            P.Shpr_Mobile = W.Shpr_Phone2
            P.Shpr_Name = W.Shpr_Company
            P.Shpr_Phone1 = W.Shpr_Phone1
            P.Shpr_Ref = W.Shpr_Ref_No 'We duplicate this for now. Maybe later we need to collect it separately and combine Shpr_Ref_No with Shpr_Ref2
            P.Shpr_Ref_No = W.Shpr_Ref_No
            P.Shpr_Ref2 = "" 'We can collect this on the Offline client.
            P.Shpr_SentBy = W.Shpr_Name 'We may need to collect it later.
            P.Shpr_State = W.Shpr_State
            P.Shpr_Zip = W.Shpr_Zip
            P.SourceID = 21 'This is the source ID for the Pack Application Offline App on Central.
            ' The timestamp is the server's local time at conversion, not a time taken from the
            ' client record.
            P.TS = DateTime.Now
            P.Waybill_No = W.Waybill_No
            P.Waybill_PACKRegGUID = PackRegistrationGuid
            P.Waybill_Ref = W.Waybill_Ref
            P.Weight = If(W.Shpt_Weight = 0, 0.5, W.Shpt_Weight)
            P.Weight_Unit = W.Weight_Unit
            P.Notify_Other_Delivery = False
            P.Notify_Other_Email = ""
            P.Notify_Other_Shipper = False
            P.Notify_Receiver_Delivery = W.Notify_Receiver_Delivery
            P.Notify_Receiver_Shipping = W.Notify_Receiver_Shipping
            P.Notify_Shipper_Delivery = W.Notify_Shipper_Delivery
            P.Notify_Shipper_Shipping = W.Notify_Shipper_Shipping
            P.CollectionGUID = W.CollectionGUID
            ' This assignment wins over the empty Dimensions set earlier, so the client's own
            ' Dimensions value is what gets sent.
            P.Dimensions = W.Dimensions

            ' Cash on delivery needs both a currency and a value above zero. If so, CODS is
            ' appended to the comma-separated services, so "INSR" becomes "INSR,CODS" and an empty
            ' list becomes "CODS".
            If Not String.IsNullOrEmpty(P.COD_Currency) AndAlso P.COD_Value > 0 Then
                If String.IsNullOrEmpty(P.Services) Then
                    P.Services = "CODS"
                Else
                    P.Services += ",CODS"
                End If
            End If
            P.Insurance_Value = W.ShieldAmount
            P.Insurance_Cur = W.ShieldCurrency

            ' Customs data goes into a list of CustomsClearance entries, one for each non-empty
            ' field, added in the order of the checks below.
            Dim additionalProperties As List(Of ShipmentAdditionalField) = New List(Of ShipmentAdditionalField)

            If Not String.IsNullOrEmpty(W.ShipperTaxID) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "ShipperTaxIDVATEINNumber",
                    .Value = W.ShipperTaxID
                })
            End If

            If Not String.IsNullOrEmpty(W.ConsigneeTaxID) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "ConsigneeTaxIDVATEINNumber",
                    .Value = W.ConsigneeTaxID
                })
            End If

            If Not String.IsNullOrEmpty(W.InvoiceNumber) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "InvoiceNumber",
                    .Value = W.InvoiceNumber
                })
            End If

            If Not String.IsNullOrEmpty(W.InvoiceDate) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "InvoiceDate",
                    .Value = W.InvoiceDate
                })
            End If

            ' TaxAmount is considered only when TaxPaid is set, and is added only when it is above
            ' zero.
            If W.TaxPaid Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "TaxPaid",
                    .Value = W.TaxPaid
                })

                If W.TaxAmount > 0.0 Then
                    additionalProperties.Add(New ShipmentAdditionalField() With {
                        .CategoryName = "CustomsClearance",
                        .Code = "TaxAmount",
                        .Value = Math.Round(W.TaxAmount, 2)
                    })
                End If
            End If

            If Not String.IsNullOrEmpty(W.ExporterType) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "ExporterType",
                    .Value = W.ExporterType
                })
            End If

            If Not String.IsNullOrEmpty(W.Shipper_IOSS) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "IOSS",
                    .Value = W.Shipper_IOSS
                })
            End If
            If Not String.IsNullOrEmpty(W.ShipperEORI) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "ShipperEORI",
                    .Value = W.ShipperEORI
                })
            End If

            If Not String.IsNullOrEmpty(W.ConsigneeEORI) Then
                additionalProperties.Add(New ShipmentAdditionalField() With {
                    .CategoryName = "CustomsClearance",
                    .Code = "ConsigneeEORI",
                    .Value = W.ConsigneeEORI
                })
            End If

            ' With no customs entries, AdditionalProperties keeps its default rather than holding
            ' an empty JSON array.
            If additionalProperties.Count > 0 Then
                P.AdditionalProperties = Newtonsoft.Json.JsonConvert.SerializeObject(additionalProperties)
            End If

            PackWaybills.Add(P)
        Next

        Return PackWaybills
    End Function

    ''' <summary>
    ''' Copies one client pickup record into the central pickup contract. The vehicle type is
    ''' supplied by the caller rather than taken from the record; the client's instructions become
    ''' Comments and its ID becomes Pickup_ID.
    ''' </summary>
    Friend Shared Function ConvertToCentralPickupRequest(ClientPickupRequests As DataEntities.PickupRecord, VehicleType As String) As AlbeRel.PackCentral.Contracts.PackPickupRecord
        Dim P As AlbeRel.PackCentral.Contracts.PackPickupRecord = New AlbeRel.PackCentral.Contracts.PackPickupRecord()
        P.Closure_Time = ClientPickupRequests.Closure_Time
        P.CollectionRef = ClientPickupRequests.Collection_Reference
        P.Pickup_Address1 = ClientPickupRequests.Pickup_Address1
        P.Pickup_Address2 = ClientPickupRequests.Pickup_Address2
        P.Pickup_Area = ClientPickupRequests.Pickup_Area
        P.Pickup_City = ClientPickupRequests.Pickup_City
        P.Pickup_Company = ClientPickupRequests.Pickup_Company
        P.Pickup_Contact = ClientPickupRequests.Pickup_Contact
        P.Pickup_Country = ClientPickupRequests.Pickup_Country
        P.Pickup_Date = ClientPickupRequests.Pickup_Date
        P.Pickup_ID = ClientPickupRequests.ID
        P.Pickup_Phone = ClientPickupRequests.Pickup_Phone
        P.Pickup_State = ClientPickupRequests.Pickup_State
        P.Pickup_Time = ClientPickupRequests.Pickup_Time
        P.Pickup_Vehicle = VehicleType
        P.Pickup_Zip = ClientPickupRequests.Pickup_Zip
        P.Pickup_AccountNumber = ClientPickupRequests.acct_no
        P.Pickup_Mobile = ClientPickupRequests.Pickup_Mobile
        P.TS = ClientPickupRequests.Ts
        P.Comments = ClientPickupRequests.instructions
        Return P
    End Function

    ''' <summary>
    ''' This overload maps RateCalculationRecord and reads Weight through its Value. Services, COD
    ''' and insurance fields are left at their defaults, because only the RateCalculateRecord
    ''' overload below copies them. The compiler picks the overload from the argument's type.
    ''' </summary>
    Friend Shared Function ConvertToPackRateCalculationEntity(CalculateRateRecords As RateCalculationRecord) As PackRateCalculationRecord
        Return New PackRateCalculationRecord() With {
            .AccountNumber = CalculateRateRecords.AccountNumber,
            .Amount = CalculateRateRecords.Amount,
            .ChargeCode = CalculateRateRecords.ChargeCode,
            .Currency = CalculateRateRecords.Currency,
            .DestCity = CalculateRateRecords.DestCity,
            .DestCountryCode = CalculateRateRecords.DestCountryCode,
            .DestEntity = CalculateRateRecords.DestEntity,
            .DestState = CalculateRateRecords.DestState,
            .DestZipCode = CalculateRateRecords.DestZipCode,
            .OriginCity = CalculateRateRecords.OriginCity,
            .OriginCountry = CalculateRateRecords.OriginCountry,
            .OriginEntity = CalculateRateRecords.OriginEntity,
            .OriginState = CalculateRateRecords.OriginState,
            .OriginZipCode = CalculateRateRecords.OriginZipCode,
            .PickupDate = CalculateRateRecords.PickupDate,
            .ProductGroup = CalculateRateRecords.ProductGroup,
            .ProductType = CalculateRateRecords.ProductType,
            .RegistrationEntity = CalculateRateRecords.RegistrationEntity,
            .UsedAccountRate = CalculateRateRecords.UsedAccountRate,
            .Weight = CalculateRateRecords.Weight.Value,
            .WeightUnit = CalculateRateRecords.WeightUnit
}
    End Function

    ''' <summary>
    ''' This overload copies Weight directly and also carries Services, plus the COD and insurance
    ''' amounts and currencies, into the central record.
    ''' </summary>
    Friend Shared Function ConvertToPackRateCalculationEntity(RateCalculateRecord As RateCalculateRecord) As PackRateCalculationRecord
        Return New PackRateCalculationRecord() With {
            .AccountNumber = RateCalculateRecord.AccountNumber,
            .Amount = RateCalculateRecord.Amount,
            .ChargeCode = RateCalculateRecord.ChargeCode,
            .Currency = RateCalculateRecord.Currency,
            .DestCity = RateCalculateRecord.DestCity,
            .DestCountryCode = RateCalculateRecord.DestCountryCode,
            .DestEntity = RateCalculateRecord.DestEntity,
            .DestState = RateCalculateRecord.DestState,
            .DestZipCode = RateCalculateRecord.DestZipCode,
            .OriginCity = RateCalculateRecord.OriginCity,
            .OriginCountry = RateCalculateRecord.OriginCountry,
            .OriginEntity = RateCalculateRecord.OriginEntity,
            .OriginState = RateCalculateRecord.OriginState,
            .OriginZipCode = RateCalculateRecord.OriginZipCode,
            .PickupDate = RateCalculateRecord.PickupDate,
            .ProductGroup = RateCalculateRecord.ProductGroup,
            .ProductType = RateCalculateRecord.ProductType,
            .RegistrationEntity = RateCalculateRecord.RegistrationEntity,
            .UsedAccountRate = RateCalculateRecord.UsedAccountRate,
            .Weight = RateCalculateRecord.Weight,
            .WeightUnit = RateCalculateRecord.WeightUnit,
            .Services = RateCalculateRecord.Services,
            .CODValue = RateCalculateRecord.CODAmount,
            .CODCurrency = RateCalculateRecord.CODCurrency,
            .InsuranceValue = RateCalculateRecord.InsuranceAmount,
            .InsuranceCurrency = RateCalculateRecord.InsuranceCurrency
}
    End Function
End Class
