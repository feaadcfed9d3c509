' Stand-in for the PackCentral back office (005 IClientService): the members the web services call, over its own store.
Imports System.ServiceModel

''' <summary>
''' One instance serves every call, one call at a time; each change is saved to the store file
''' before the reply goes out.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single, IncludeExceptionDetailInFaults:=True)>
Public Class ClientService
    Implements IClientService

    Private ReadOnly _Store As Store
    Private ReadOnly _StoreFile As String

    Public Sub New(Store As Store, StoreFile As String)
        _Store = Store
        _StoreFile = StoreFile
    End Sub

    Private Sub Save()
        _Store.Save(_StoreFile)
    End Sub

    Private Function FindRegistration(RegistrationGUID As Guid) As PackRegistrationRecord
        Return _Store.Registrations.Find(Function(o) o.Regs_PackRegGUID = RegistrationGUID)
    End Function

    Private Function RequireRegistration(RegistrationGUID As Guid) As PackRegistrationRecord
        Dim Registration = FindRegistration(RegistrationGUID)
        If Registration Is Nothing OrElse Not Registration.Regs_Enabled Then Throw New FaultException("Unknown registration " & RegistrationGUID.ToString)
        Registration.Regs_LastActivity = Date.Now
        Return Registration
    End Function

    ''' <summary>
    ''' The customer whose number and PIN these are; a wrong PIN or number is refused.
    ''' </summary>
    Private Function RequireCustomer(AccountNumber As String, Pin As String) As Customer
        Dim Customer = _Store.Customers.Find(Function(o) o.Number = AccountNumber)
        If Customer Is Nothing OrElse Customer.Pin <> Pin Then Throw New FaultException("Invalid account number or PIN.")
        Return Customer
    End Function

    Private Sub LinkAccount(RegistrationGUID As Guid, Customer As Customer)
        If Not _Store.RegistrationAccounts.Exists(Function(o) o.RegistrationGUID = RegistrationGUID AndAlso o.AccountNumber = Customer.Number) Then
            _Store.RegistrationAccounts.Add(New RegistrationAccount With {.RegistrationGUID = RegistrationGUID, .AccountNumber = Customer.Number, .Entity = Customer.Entity})
        End If
    End Sub

    ''' <summary>
    ''' Keeps the items whose members equal the values of the EqualsTo conditions.
    ''' </summary>
    Private Shared Function Filter(Of T)(Items As List(Of T), SearchOptions As Elsazo.Core.SearchOptions) As List(Of T)
        Dim Result As IEnumerable(Of T) = Items
        If SearchOptions IsNot Nothing Then
            For Each Condition In SearchOptions.FilterOptions
                If Condition.FilterOperator <> Elsazo.Core.FilterByOptions.FilterOperatorOptions.EqualsTo Then Throw New FaultException("Only EqualsTo conditions are searched.")
                Dim Member = GetType(T).GetProperty(Condition.MemberName)
                Dim Wanted = Condition.FilterFor
                Result = Result.Where(Function(o) String.Equals(Convert.ToString(Member.GetValue(o, Nothing), Globalization.CultureInfo.InvariantCulture),
                                                                Convert.ToString(Wanted, Globalization.CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase))
            Next
        End If
        Return Result.ToList
    End Function

#Region "Registrations and accounts"

    Public Function RegisterCustomer(AccountNumber As String, PINNumber As String, CountryCode As String, ByRef Entity As String, ByRef ValidationResult As String, ByRef TXResult As Boolean) As Guid Implements IClientService.RegisterCustomer
        Dim Customer = _Store.Customers.Find(Function(o) o.Number = AccountNumber AndAlso o.Pin = PINNumber AndAlso String.Equals(o.Country, CountryCode, StringComparison.OrdinalIgnoreCase))
        If Customer Is Nothing Then
            TXResult = False
            ValidationResult = "Invalid account number, PIN or country."
            Return Guid.Empty
        End If
        Dim Registration As New PackRegistrationRecord With {.Regs_PackRegGUID = Guid.NewGuid, .Regs_CreatedDate = Date.Now, .Regs_LastActivity = Date.Now,
                                                             .Regs_Enabled = True, .Regs_CRMCustID = Customer.CRMCustID, .Regs_SourceID = 21, .Regs_EmailAddress = String.Empty}
        _Store.Registrations.Add(Registration)
        LinkAccount(Registration.Regs_PackRegGUID, Customer)
        Save()
        Entity = Customer.Entity
        ValidationResult = String.Empty
        TXResult = True
        Return Registration.Regs_PackRegGUID
    End Function

    Public Function ValidateClickToShipCustomer(RegistrationGUID As Guid) As Boolean Implements IClientService.ValidateClickToShipCustomer
        Dim Registration = FindRegistration(RegistrationGUID)
        Return Registration IsNot Nothing AndAlso Registration.Regs_Enabled
    End Function

    Public Function GetPackRegistration(CustomerGUID As Guid) As PackRegistrationRecord Implements IClientService.GetPackRegistration
        Return FindRegistration(CustomerGUID)
    End Function

    Public Function GetByGuidAccountNumber(RegistrationGUID As Guid) As String Implements IClientService.GetByGuidAccountNumber
        RequireRegistration(RegistrationGUID)
        Dim Account = _Store.RegistrationAccounts.Find(Function(o) o.RegistrationGUID = RegistrationGUID)
        Return If(Account Is Nothing, String.Empty, Account.AccountNumber)
    End Function

    Public Sub UpdateRegistrationEmail(RegistrationGUID As Guid, EmailAddress As String) Implements IClientService.UpdateRegistrationEmail
        RequireRegistration(RegistrationGUID).Regs_EmailAddress = EmailAddress
        Save()
    End Sub

    Public Sub AddAccount(CustGUID As Guid, AccountNumber As String, AccountPin As String, Entity As String, ByRef AddAccountRecord As AddAccountRecord) Implements IClientService.AddAccount
        RequireRegistration(CustGUID)
        Dim Customer = RequireCustomer(AccountNumber, AccountPin)
        LinkAccount(CustGUID, Customer)
        Save()
        If AddAccountRecord Is Nothing Then AddAccountRecord = New AddAccountRecord
        With AddAccountRecord
            .CountryCode = Customer.Country
            .Entity = Customer.Entity
            .DOM_ARCC = Customer.DOM_ARCC
            .EXP_ARCC = Customer.EXP_ARCC
            .DOM_ASCC = Customer.DOM_ASCC
            .EXP_ASCC = Customer.EXP_ASCC
            .DOM_ThrdParty = Customer.DOM_ThrdParty
            .EXP_ThrdParty = Customer.EXP_ThrdParty
        End With
    End Sub

    Public Sub RegisterAccount(CustGUID As Guid, AccountNumber As String, AccountPin As String, Entity As String, ByRef RegisteredAccountRecord As RegisteredAccountRecord) Implements IClientService.RegisterAccount
        RequireRegistration(CustGUID)
        Dim Customer = RequireCustomer(AccountNumber, AccountPin)
        LinkAccount(CustGUID, Customer)
        Save()
        If RegisteredAccountRecord Is Nothing Then RegisteredAccountRecord = New RegisteredAccountRecord
        Describe(Customer, RegisteredAccountRecord)
    End Sub

    Private Shared Sub Describe(Customer As Customer, Record As RegisteredAccountRecord)
        With Record
            .Number = Customer.Number
            .CountryCode = Customer.Country
            .Entity = Customer.Entity
            .DOM_ARCC = Customer.DOM_ARCC
            .EXP_ARCC = Customer.EXP_ARCC
            .DOM_ASCC = Customer.DOM_ASCC
            .EXP_ASCC = Customer.EXP_ASCC
            .DOM_ThrdParty = Customer.DOM_ThrdParty
            .EXP_ThrdParty = Customer.EXP_ThrdParty
            .RangeTypeDOM = Customer.RangeTypeDOM
            .RangeTypeEXP = Customer.RangeTypeEXP
            .IsBlocked = Customer.IsBlocked
            .TaxID = Customer.TaxID
        End With
    End Sub

    Public Sub RemoveAccount(CustGUID As Guid, AccountNumber As String, Entity As String) Implements IClientService.RemoveAccount
        RequireRegistration(CustGUID)
        _Store.RegistrationAccounts.RemoveAll(Function(o) o.RegistrationGUID = CustGUID AndAlso o.AccountNumber = AccountNumber)
        Save()
    End Sub

    ''' <summary>
    ''' Each account the back office knows gets its current details; the ranges the client sent come
    ''' back as they are. Accounts it does not know are left unchanged.
    ''' </summary>
    Public Function GetRegisteredAccountsInformation(ByRef Accounts As List(Of RegisteredAccountRecord)) As Elsazo.Core.CallResponse Implements IClientService.GetRegisteredAccountsInformation
        For Each Account In Accounts
            Dim Number = Account.Number
            Dim Customer = _Store.Customers.Find(Function(o) o.Number = Number)
            If Customer IsNot Nothing Then Describe(Customer, Account)
        Next
        Return New Elsazo.Core.CallResponse(True)
    End Function

    Public Function GetAppMinSupportedVersion(Entity As String, RegistrationGUID As Guid) As Integer Implements IClientService.GetAppMinSupportedVersion
        Return _Store.MinSupportedAppVersion
    End Function

    Public Sub LogClientInfo(PackClientInfo As PackClientInfoLogRecord) Implements IClientService.LogClientInfo
        PackClientInfo.ID = _Store.ClientInfoLog.Count + 1
        _Store.ClientInfoLog.Add(PackClientInfo)
        Save()
    End Sub

#End Region

#Region "Waybills, manifests and rates"

    ''' <summary>
    ''' Hands out the next WaybillCount numbers of the product's stock. The reply is the first number
    ''' followed by its check digit (the number modulo 7).
    ''' </summary>
    Public Function GetWaybillRange(CustomerGUID As Guid, Entity As String, Product As String, ServiceType As Short, WaybillCount As Short) As String Implements IClientService.GetWaybillRange
        RequireRegistration(CustomerGUID)
        If WaybillCount <= 0 Then Throw New FaultException("The waybill count must be positive.")
        If Not _Store.NextWaybill.ContainsKey(Product) Then Throw New FaultException("No waybill stock for product " & Product)
        Dim First As Long = _Store.NextWaybill(Product)
        _Store.NextWaybill(Product) = First + WaybillCount
        _Store.IssuedRanges.Add(New IssuedRange With {.RegistrationGUID = CustomerGUID, .Entity = Entity, .Product = Product, .FromWaybill = First, .ToWaybill = First + WaybillCount, .TS = Date.Now})
        Save()
        Return First.ToString & (First Mod 7).ToString
    End Function

    Public Sub ManifestWaybills(Entity As String, Waybills As List(Of PackWaybillRecord), CommercialInvoices As Dictionary(Of String, Byte()), WaybillsItems As Dictionary(Of String, List(Of ShipmentItem))) Implements IClientService.ManifestWaybills
        If Waybills Is Nothing OrElse Waybills.Count = 0 Then Throw New FaultException("No waybills to manifest.")
        Dim Manifest As New PackManifestRecord With {.Manifest_ID = _Store.Manifests.Count + 1, .Manifest_Date = Date.Now, .TS = Date.Now}
        Manifest.Manifest_Reference = Entity & "-" & Manifest.Manifest_ID.ToString
        _Store.Manifests.Add(Manifest)
        For Each Waybill In Waybills
            Waybill.Manifest_ID = Manifest.Manifest_ID
            Waybill.ID = _Store.Waybills.Count + 1
            _Store.Waybills.Add(Waybill)
        Next
        If CommercialInvoices IsNot Nothing Then
            For Each Invoice In CommercialInvoices
                _Store.CommercialInvoices(Invoice.Key) = Invoice.Value
            Next
        End If
        If WaybillsItems IsNot Nothing Then
            For Each Items In WaybillsItems
                _Store.WaybillItems(Items.Key) = Items.Value
            Next
        End If
        Save()
    End Sub

    ''' <summary>
    ''' Base plus the rate per started kilogram; the account's own rate is taken before the published
    ''' one, and UsedAccountRate then names the account.
    ''' </summary>
    Public Function CalculateHAWBCharges(ByRef ChargesInquiryDetails As PackRateCalculationRecord) As Elsazo.Core.CallResponse Implements IClientService.CalculateHAWBCharges
        Dim Inquiry = ChargesInquiryDetails
        Dim Matches = _Store.Rates.FindAll(Function(o) String.Equals(o.ProductGroup, Inquiry.ProductGroup, StringComparison.OrdinalIgnoreCase) AndAlso
                                                       String.Equals(o.ProductType, Inquiry.ProductType, StringComparison.OrdinalIgnoreCase))
        Dim Rate = Matches.Find(Function(o) Not String.IsNullOrEmpty(o.Account) AndAlso o.Account = Inquiry.AccountNumber)
        Dim AccountRate = Rate IsNot Nothing
        If Rate Is Nothing Then Rate = Matches.Find(Function(o) String.IsNullOrEmpty(o.Account))
        If Rate Is Nothing Then Throw New FaultException("No rate for " & Inquiry.ProductGroup & "/" & Inquiry.ProductType)
        Dim Kilograms As Double = Inquiry.Weight
        If Inquiry.WeightUnit IsNot Nothing AndAlso Inquiry.WeightUnit.StartsWith("LB", StringComparison.OrdinalIgnoreCase) Then Kilograms *= 0.45359237
        Inquiry.Amount = Math.Round(Rate.Base + Rate.PerKg * Math.Ceiling(Kilograms), 2)
        Inquiry.Currency = Rate.Currency
        Inquiry.UsedAccountRate = If(AccountRate, Inquiry.AccountNumber, String.Empty)
        Return New Elsazo.Core.CallResponse(True)
    End Function

#End Region

#Region "Pickups"

    ''' <summary>
    ''' Books the pickup with its waybills; the reply carries its reference and collection GUID.
    ''' </summary>
    Public Function LogPickupRequestClientInfo(CustomerGUID As Guid, AccountEntity As String, PickupRequest As PackPickupRecord, Waybills As List(Of PackWaybillRecord)) As Elsazo.Core.CallResponse Implements IClientService.LogPickupRequestClientInfo
        RequireRegistration(CustomerGUID)
        PickupRequest.Pickup_ID = _Store.Pickups.Count + _Store.CancelledPickups.Count + 1
        PickupRequest.___Pickup_CollectionGUID = Guid.NewGuid
        If String.IsNullOrEmpty(PickupRequest.CollectionRef) Then PickupRequest.CollectionRef = "PU" & PickupRequest.Pickup_ID.ToString("000000")
        If String.IsNullOrEmpty(PickupRequest.Pickup_AccountEntity) Then PickupRequest.Pickup_AccountEntity = AccountEntity
        PickupRequest.TS = Date.Now
        _Store.Pickups.Add(PickupRequest)
        If Waybills IsNot Nothing Then
            For Each Waybill In Waybills
                Waybill.Pickup_ID = PickupRequest.Pickup_ID
                _Store.PickupWaybills.Add(Waybill)
            Next
        End If
        Save()
        Dim Reply As New XElement("Pickup", New XElement("Reference", PickupRequest.CollectionRef), New XElement("CollectionGUID", PickupRequest.___Pickup_CollectionGUID.Value.ToString))
        Return New Elsazo.Core.CallResponse(True, 0, String.Empty, Reply.ToString(SaveOptions.DisableFormatting))
    End Function

    Public Sub CancelPickup(RegistrationGUID As Guid, CollectionGUID As Guid, Entity As String) Implements IClientService.CancelPickup
        RequireRegistration(RegistrationGUID)
        Dim Pickup = _Store.Pickups.Find(Function(o) o.___Pickup_CollectionGUID.HasValue AndAlso o.___Pickup_CollectionGUID.Value = CollectionGUID)
        If Pickup Is Nothing Then Throw New FaultException("No open pickup " & CollectionGUID.ToString)
        _Store.Pickups.Remove(Pickup)
        _Store.CancelledPickups.Add(Pickup)
        Save()
    End Sub

#End Region

#Region "Address books"

    Public Sub SendAddressBook(PackClientAddressBook As PackClientAddressBookRecord, RegGuid As Guid) Implements IClientService.SendAddressBook
        RequireRegistration(RegGuid)
        _Store.AddressBooks.Add(New AddressBookBackup With {.RegistrationGUID = RegGuid, .BackupReference = PackClientAddressBook.BackupReference,
                                                           .AddressBook = PackClientAddressBook.AddressBook.ToArray, .TS = Date.Now})
        Save()
    End Sub

    ''' <summary>
    ''' The backup with this reference, or the latest backup of the registration the reference
    ''' names.
    ''' </summary>
    Public Function GetAddressBook(CustomerGUID As Guid, RestoreReference As Guid) As Byte() Implements IClientService.GetAddressBook
        RequireRegistration(CustomerGUID)
        Dim Backup = _Store.AddressBooks.Where(Function(o) o.BackupReference = RestoreReference OrElse o.RegistrationGUID = RestoreReference).OrderByDescending(Function(o) o.TS).FirstOrDefault
        If Backup Is Nothing Then Throw New FaultException("No address book backup for " & RestoreReference.ToString)
        Return Backup.AddressBook
    End Function

#End Region

#Region "Components, products and settings"

    Public Function GetComponentRecord(CustomerGUID As Guid, Entity As String, ComponentType As Integer) As PackClientComponentRecord Implements IClientService.GetComponentRecord
        Return _Store.Components.Where(Function(o) o.ComponentType = ComponentType AndAlso (String.IsNullOrEmpty(o.Entity) OrElse o.Entity = Entity)).OrderByDescending(Function(o) o.Version).FirstOrDefault
    End Function

    Public Function GetComponentRecordForUpgrade(ComponentType As Integer, Optional Version As Integer = 0) As PackClientComponentRecord Implements IClientService.GetComponentRecordForUpgrade
        Return _Store.Components.Where(Function(o) o.ComponentType = ComponentType AndAlso (Version = 0 OrElse o.Version = Version)).OrderByDescending(Function(o) o.Version).FirstOrDefault
    End Function

    Public Function GetCompaniesProducts() As List(Of CompanyProductType) Implements IClientService.GetCompaniesProducts
        Return _Store.CompaniesProducts
    End Function

    Public Function SearchCTSCustomizedServices(SearchOptions As Elsazo.Core.SearchOptions) As List(Of CTSCustomizedService) Implements IClientService.SearchCTSCustomizedServices
        Return Filter(_Store.CustomizedServices, SearchOptions)
    End Function

    Public Function GetCustomerSettings(SearchOptions As Elsazo.Core.SearchOptions, Optional PageIndex As Integer = Nothing, Optional PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of PackCustomerSettingRecord) Implements IClientService.GetCustomerSettings
        Dim Found = Filter(_Store.CustomerSettings, SearchOptions)
        RecordsCount = Found.Count
        If PageSize > 0 Then Found = Found.Skip(PageIndex * PageSize).Take(PageSize).ToList
        Return Found
    End Function

#End Region

#Region "Not called by the web services"

    Public Function CalculateRate(ByRef PackRateCalculationRecord As PackRateCalculationRecord) As Elsazo.Core.CallResponse Implements IClientService.CalculateRate
        Throw New NotSupportedException("CalculateRate is not part of the stand-in.")
    End Function

    Public Function CalculateRate(ByVal AccountNumber As String, ByVal AccountEntity As String, ByVal OriginCity As String, ByVal OriginState As String, ByVal OriginZipCode As String, ByVal OriginCountryCode As String, ByVal DestinationCity As String, ByVal DestinationState As String, ByVal DestinationZipCode As String, ByVal DestinationCountryCode As String, ByVal ProductGroup As String, ByVal ProductType As String, ByVal ChargeCode As String, ByVal PickupDate As Date, ByVal Weight As Double, ByVal WeightUnit As String, ByVal NumberOfPieces As Integer, ByVal Services As String, ByVal CODValue As Double, ByVal CODCurrency As String, ByVal InsuranceValue As Double, ByVal InsuranceCurrency As String, ByVal CollectValue As Double, ByVal CollectCurrency As String, ByVal CustomsValue As Double, ByVal CustomsCurrency As String, ByRef Result As Dictionary(Of Double, String)) As Elsazo.Core.CallResponse Implements IClientService.CalculateRate
        Throw New NotSupportedException("CalculateRate is not part of the stand-in.")
    End Function

    Public Function LogPickupRequest(ByVal CustomerGUID As Guid, ByVal PickupRequest As PackPickupRecord, ByVal Waybills As List(Of PackWaybillRecord)) As Elsazo.Core.CallResponse Implements IClientService.LogPickupRequest
        Throw New NotSupportedException("LogPickupRequest is not part of the stand-in.")
    End Function

    Public Function SubmitPickup(ByVal PickUpRecord As BusinessEntities.PickupRecord, ByVal AddPickupToPack As Boolean) As Elsazo.Core.CallResponse Implements IClientService.SubmitPickup
        Throw New NotSupportedException("SubmitPickup is not part of the stand-in.")
    End Function

    Public Function CustomerExists(ByVal CustomerGUID As Guid) As Boolean Implements IClientService.CustomerExists
        Throw New NotSupportedException("CustomerExists is not part of the stand-in.")
    End Function

    Public Function CreateShipments(ByVal Shipments As List(Of Shipment), ByVal ClientInfo As BusinessEntities.ClientInfo, ByVal LabelInfo As LabelInfo) As List(Of ProcessedShipment) Implements IClientService.CreateShipments
        Throw New NotSupportedException("CreateShipments is not part of the stand-in.")
    End Function

    Public Function PrintLabel(ByVal ShipmentNumber As String, ByVal ProductGroup As String, ByVal OriginEntity As String, ByVal LabelInfo As LabelInfo) As ProcessedShipment Implements IClientService.PrintLabel
        Throw New NotSupportedException("PrintLabel is not part of the stand-in.")
    End Function

    Public Function TrackWaybills(ByVal Shipments As List(Of String), ByVal GetLastTrackingUpdateOnly As Boolean) As Dictionary(Of String, List(Of TrackingResult)) Implements IClientService.TrackWaybills
        Throw New NotSupportedException("TrackWaybills is not part of the stand-in.")
    End Function

    Public Function CreatePickup(ByVal Pickup As Pickup, ByVal ClientInfo As ClientInfo, ByVal LabelInfo As LabelInfo, ByVal PickupProductGroup As Enums.PickupProductGroupEnum) As ProcessedPickup Implements IClientService.CreatePickup
        Throw New NotSupportedException("CreatePickup is not part of the stand-in.")
    End Function

    Public Function CancelPickupRequest(ByVal ClientInfo As ClientInfo, ByVal PickupGUID As Guid, ByVal Comments As String) As List(Of String) Implements IClientService.CancelPickupRequest
        Throw New NotSupportedException("CancelPickupRequest is not part of the stand-in.")
    End Function

    Public Function GetPackResgistrationProfiles(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As System.Collections.Generic.List(Of PackRegistrationProfileRecord) Implements IClientService.GetPackResgistrationProfiles
        Throw New NotSupportedException("GetPackResgistrationProfiles is not part of the stand-in.")
    End Function

    Public Function GetShipmentByID(ByVal ID As Integer, ByVal ClientInfo As ClientInfo) As Shipment Implements IClientService.GetShipmentByID
        Throw New NotSupportedException("GetShipmentByID is not part of the stand-in.")
    End Function

    Public Sub DeleteShipmentByID(ByVal ID As Integer) Implements IClientService.DeleteShipmentByID
        Throw New NotSupportedException("DeleteShipmentByID is not part of the stand-in.")
    End Sub

    Public Function ValidateAddress(ByVal Address As BusinessEntities.Address) As BusinessEntities.ProcessedAddress Implements IClientService.ValidateAddress
        Throw New NotSupportedException("ValidateAddress is not part of the stand-in.")
    End Function

    Public Function SearchPackLists(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of PackListRecord) Implements IClientService.SearchPackLists
        Throw New NotSupportedException("SearchPackLists is not part of the stand-in.")
    End Function

    Public Function SearchProductGroups(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of ProductGroupRecord) Implements IClientService.SearchProductGroups
        Throw New NotSupportedException("SearchProductGroups is not part of the stand-in.")
    End Function

    Public Function SearchCurrencies(ByVal SearchOptions As Elsazo.Core.SearchOptions, Optional ByVal PageIndex As Integer = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByRef RecordsCount As Integer = Nothing) As List(Of PackCurrencyRecord) Implements IClientService.SearchCurrencies
        Throw New NotSupportedException("SearchCurrencies is not part of the stand-in.")
    End Function

    Public Function GetPickupByID(ByVal ID As Integer, ByVal ClientInfo As ClientInfo) As Pickup Implements IClientService.GetPickupByID
        Throw New NotSupportedException("GetPickupByID is not part of the stand-in.")
    End Function

    Public Function ScheduleDelivery(ByVal Address As BusinessEntities.Address, ByVal ScheduledDelivery As BusinessEntities.ScheduledDelivery, ByVal ShipmentNumber As String, ByVal ConsigneePhone As String, ByVal ShipperNumber As String, ByVal ShipperReference As String, ByVal Reference1 As String, ByVal Reference2 As String, ByVal Reference3 As String, ByVal ProductGroup As String, ByVal Entity As String, ByVal ExecuteValidation As Boolean) As BusinessEntities.ScheduledDeliveryResponse Implements IClientService.ScheduleDelivery
        Throw New NotSupportedException("ScheduleDelivery is not part of the stand-in.")
    End Function

    Public Function CalculateMultiRates(CalculateMultiRatesRequest As Requests.CalculateMultiRatesRequest) As Responses.CalculateMultiRatesResponse Implements IClientService.CalculateMultiRates
        Throw New NotSupportedException("CalculateMultiRates is not part of the stand-in.")
    End Function

    Public Function CalculateMultiRatesWithTransitTime(CalculateMultiRatesRequest As Requests.CalculateMultiRatesRequest) As Responses.CalculateMultiRatesResponse Implements IClientService.CalculateMultiRatesWithTransitTime
        Throw New NotSupportedException("CalculateMultiRatesWithTransitTime is not part of the stand-in.")
    End Function

    Public Sub CreateRegistrationRecord(ByRef Record As PackRegistrationRecord) Implements IClientService.CreateRegistrationRecord
        Throw New NotSupportedException("CreateRegistrationRecord is not part of the stand-in.")
    End Sub

    Public Sub CreateRegistration(UserRegistrationGuid As Guid, UserEmail As String) Implements IClientService.CreateRegistration
        Throw New NotSupportedException("CreateRegistration is not part of the stand-in.")
    End Sub

    Public Function AddShipmentsToExistingPickup(ByVal Shipments As List(Of Shipment), ByVal ClientInfo As BusinessEntities.ClientInfo, ByVal LabelInfo As LabelInfo, ByVal CollectionGuid As Guid, ByVal PickupID As Integer) As List(Of ProcessedShipment) Implements IClientService.AddShipmentsToExistingPickup
        Throw New NotSupportedException("AddShipmentsToExistingPickup is not part of the stand-in.")
    End Function

    Public Function GetPackReferences(ByVal SearchOptions As Elsazo.Core.SearchOptions) As List(Of PackReference) Implements IClientService.GetPackReferences
        Throw New NotSupportedException("GetPackReferences is not part of the stand-in.")
    End Function

    Public Function GetDotComSettingByIdAndKey(ByVal settingID As Integer, ByVal settingKey As String, Optional useDefaultSetting As Boolean = False) As DotCom_Setting Implements IClientService.GetDotComSettingByIdAndKey
        Throw New NotSupportedException("GetDotComSettingByIdAndKey is not part of the stand-in.")
    End Function

    Public Function GetSettingsById(ByVal settingID As Integer) As List(Of DotCom_Setting) Implements IClientService.GetSettingsById
        Throw New NotSupportedException("GetSettingsById is not part of the stand-in.")
    End Function

    Public Function SaveCustomerSubscription(ByVal CustomerSubscription As DotComCustomersSubscriptionsRecord) As DotComCustomersSubscriptionsRecord Implements IClientService.SaveCustomerSubscription
        Throw New NotSupportedException("SaveCustomerSubscription is not part of the stand-in.")
    End Function

    Public Function GetAllCustomerSubscriptions(ByVal customerID As System.Guid) As List(Of DotComCustomersSubscriptionsRecord) Implements IClientService.GetAllCustomerSubscriptions
        Throw New NotSupportedException("GetAllCustomerSubscriptions is not part of the stand-in.")
    End Function

    Public Function GetActiveCustomerSubscription(ByVal customerID As System.Guid) As DotComCustomersSubscriptionsRecord Implements IClientService.GetActiveCustomerSubscription
        Throw New NotSupportedException("GetActiveCustomerSubscription is not part of the stand-in.")
    End Function

    Public Function UpdateSubscription(ByVal CustomersSubscription As DotComCustomersSubscriptionsRecord) As Boolean Implements IClientService.UpdateSubscription
        Throw New NotSupportedException("UpdateSubscription is not part of the stand-in.")
    End Function

    Public Function GetAllPaymentMethod(ByVal CustomerGuid As Guid, Optional SourceID As Integer = 3) As List(Of WalletRecord) Implements IClientService.GetAllPaymentMethod
        Throw New NotSupportedException("GetAllPaymentMethod is not part of the stand-in.")
    End Function
#End Region

End Class
