Imports System.Data.Linq
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Contract
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.Core
Imports Elsazo.DbModels.EF6
Imports Elsazo.DbModels.SysData
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.PackCentral.BusinessEntities
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports Newtonsoft.Json
Imports Contracts = Elsazo.ClientApps.Lib.Framework.Common.Contracts


''' <summary>
''' Serves the desktop shipping client by turning each call into back-office requests and returning
''' the outcome as a CallResponse or through ByRef outputs. Most operations take one of two paths.
''' Some open a CoreClient for IClientService or a settings contract inside a Try and turn failures
''' into logged errors. Others build a P-prefixed worker, call Execute, copy its output properties
''' out and return its CallResponse. The three manifest operations share one flow: log the client,
''' read the origin-entity customer setting, convert waybills through ConvertToCentralWaybillRecord,
''' then submit, mailing the inputs when any step fails. Client configuration is set once in the
''' shared constructor, and the class keeps no instance fields.
''' </summary>
Public Class Service_6_0
    Inherits BaseProcess
    Implements IService_6_0

    ''' <summary>
    ''' The back offices this service reaches through the parameterless CoreClient are found under
    ''' their contracts' names in web.config; the log goes where servicelog.xml in the site folder says.
    ''' </summary>
    Shared Sub New()
        ' Runs once per AppDomain, before the first instance or shared member is used, so logging
        ' and client configuration are in place before any operation runs. The file name is
        ' appended with no separator, so this relies on BaseDirectory already ending in one.
        CoreLogger.Configure(AppDomain.CurrentDomain.BaseDirectory & "servicelog.xml")
        ' Configuration is reached through the type name, so it is shared per closed generic type
        ' and each contract needs its own assignment. A CoreClient opened for a contract not
        ' listed here gets no configuration from this constructor.
        CoreClient(Of IClientService).Configuration = New CoreClientConfig(CoreClientConfig.ImplementationOptions.Endpoint)
        CoreClient(Of ISettingService).Configuration = New CoreClientConfig(CoreClientConfig.ImplementationOptions.Endpoint)
        ' This Alerting ISettingService is a different contract from the imported ISettingService,
        ' so it is configured separately. GetLocalSettings is the only method here that opens it.
        CoreClient(Of Elsazo.AlbeRel.Alerting.Contracts.ISettingService).Configuration = New CoreClientConfig(CoreClientConfig.ImplementationOptions.Endpoint)
    End Sub

#Region " Service Implementation "

    ''' <summary>
    ''' Adds an account under an existing registration and returns that account's customer settings
    ''' through AddAccountRecord. The caller's record supplies only CountryCode going in. The back
    ''' office works on a separate record, and its seven settings fields are copied back. Before
    ''' each step the stage string is updated so the logged error names the step that failed. For
    ''' example, a Nothing AddAccountRecord fails at "assign country".
    ''' </summary>
    Public Function AddAccount(ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String, AccountPin As String, Entity As String, ByRef AddAccountRecord As Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.AddAccountRecord) As Contracts.CallResponse Implements IService_6_0.AddAccount
        ' The client is created outside the Try, so an exception from constructing it reaches the
        ' caller instead of becoming a failed CallResponse. Whichever Return runs, the client is
        ' disposed as the Using block exits.
        Using oCoreClient = New CoreClient(Of IClientService)()
        Dim oResponse = New Contracts.CallResponse()
        Dim stage As String = String.Empty

        Try
            stage = "create add acc record"
            Dim addAccountRecordPC = New Elsazo.AlbeRel.PackCentral.BusinessEntities.AddAccountRecord()

            stage = "validate version"
            ' A client whose version fails validation gets no back-office call. The exception
            ' thrown in the Else branch is caught by this method's own Catch and returned as
            ' Result False, with the upgrade message as Description.
            If Helpers.ValidateVersion(ClientInfo) Then
                stage = "log client info"
                LogClientInfo(ClientInfo, ClientInfoActivity.AddAccount)

                stage = "vaidate cts customer"

                ' Only a registration the back office accepts as a customer reaches AddAccount.
                ' Any other registration gets a plain failure response, and no error is logged.
                If oCoreClient.Instance.ValidateClickToShipCustomer(ClientInfo.RegistrationGuid) Then
                    stage = "assign country"
                    addAccountRecordPC.CountryCode = AddAccountRecord.CountryCode
                    stage = "add account"
                    ' The entity sent comes from ClientInfo, not from this method's Entity
                    ' parameter.
                    oCoreClient.Instance.AddAccount(ClientInfo.RegistrationGuid, AccountNumber, AccountPin, ClientInfo.Entity, addAccountRecordPC)
                    stage = "assign customer settings values"
                    ' The copy-back reads whatever the back-office call left in
                    ' addAccountRecordPC. Fields it did not fill return to the client at their
                    ' defaults.
                    AddAccountRecord.DOM_ARCC = addAccountRecordPC.DOM_ARCC
                    AddAccountRecord.DOM_ASCC = addAccountRecordPC.DOM_ASCC
                    AddAccountRecord.DOM_ThrdParty = addAccountRecordPC.DOM_ThrdParty
                    AddAccountRecord.Entity = addAccountRecordPC.Entity
                    AddAccountRecord.EXP_ARCC = addAccountRecordPC.EXP_ARCC
                    AddAccountRecord.EXP_ASCC = addAccountRecordPC.EXP_ASCC
                    AddAccountRecord.EXP_ThrdParty = addAccountRecordPC.EXP_ThrdParty
                    oResponse.Result = True
                Else
                    oResponse.Result = False
                    oResponse.Description = "Customer could not be validated"
                End If
                Return oResponse
            Else
                Throw New Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            ' Every failure, including the version rejection, ends here. The log gets the message
            ' plus the current stage, while the client sees only the bare message.
            LogError(ex.Message & " while " & stage, "AddAccount")
            oResponse.Result = False
            oResponse.Description = ex.Message
            Return oResponse
        End Try
        End Using
    End Function

    Public Sub CancelPickup(ClientInfo As BusinessEntities.ClientInfo, PickupRecord As DataEntities.PickupRecord) Implements IService_6_0.CancelPickup
        ' All the work happens inside PCancelPickup. This Sub returns no response, so the client
        ' learns of any outcome only through what that worker does.
        Using pickupClient = New PCancelPickup(ClientInfo, PickupRecord)
            pickupClient.Execute()
        End Using

    End Sub

    Public Function GetWaybillRange(ClientInfo As BusinessEntities.ClientInfo, WaybillCount As Short, ByRef WaybillRangeRecord As WaybillRangeRecord) As Contracts.CallResponse Implements IService_6_0.GetWaybillRange
        ' The worker receives the requested count and the caller's current record. After Execute,
        ' the worker's record replaces the caller's ByRef one.
        Using rangeclient = New PGetWaybillRange(ClientInfo, WaybillCount, WaybillRangeRecord)
            rangeclient.Execute()
            WaybillRangeRecord = rangeclient.WaybillRangeRecord
            Return rangeclient.CallResponse
        End Using
    End Function

    Public Function LogPickupRequest(ClientInfo As BusinessEntities.ClientInfo, ByRef PickupRequestRecord As DataEntities.PickupRecord, WaybillRecords As List(Of WaybillRecord)) As Contracts.CallResponse Implements IService_6_0.LogPickupRequest
        ' PickupRequestRecord is ByRef but is never reassigned here. The caller therefore sees
        ' only the changes the worker makes to that same object.
        Using pcRequest = New PLogPickupRequest(ClientInfo, PickupRequestRecord, WaybillRecords)
            pcRequest.Execute()
            Return pcRequest.CallResponse
        End Using
    End Function

    ''' <summary>
    ''' Submits the client's waybills for manifesting, without commercial invoices or items. As a
    ''' Sub it reports nothing back. Each failure is logged with the stage it happened in and mailed
    ''' with the manifest and waybills attached, and the caller is not told. ManifestRecord itself
    ''' is used only for that failure mail.
    ''' </summary>
    Public Sub ManifestWaybills(ClientInfo As BusinessEntities.ClientInfo, ManifestRecord As ManifestRecord, WaybillRecords As List(Of WaybillRecord)) Implements IService_6_0.ManifestWaybills
        Dim stage As String = ""
        Dim centralWaybillRecords = New List(Of PackWaybillRecord)
        ' Defaults to False, so waybills keep their own origin code unless the customer setting
        ' explicitly parses as True.
        Dim useAccountEntityAsOriginEntity = False
        Try
            ' Logged before anything else can fail. LogClientInfo swallows its own errors, so a
            ' logging failure never stops the manifest.
            LogClientInfo(ClientInfo, ClientInfoActivity.ManifestWaybill)

            Using cc = New CoreClient(Of IClientService)
                stage = "Get the Pack Reg Record using the Reg GUID"
                ' The registration, fetched by the client's registration GUID, supplies the CRM
                ' customer id needed for the customer-setting lookup.
                Dim packReg = cc.Instance.GetPackRegistration(ClientInfo.RegistrationGuid)

                ' A missing registration, or a CRM id equal to its type's default, skips the
                ' lookup. The flag then stays False instead of failing the manifest.
                If packReg IsNot Nothing AndAlso packReg.Regs_CRMCustID <> Nothing Then
                    Using sc = New CoreClient(Of ISettingService)
                        ' The setting is looked up by type, the client's entity, the CRM id and
                        ' the origin-entity key. A Nothing result is treated below as not enabled.
                        Dim useAccountEntityAsOriginEntityCustomerSettingRecord As SystemCustomerSettingRecord =
                            sc.Instance.GetCustomerSetting(SystemCustomerSettingTypes.PackCentralWS, ClientInfo.Entity, packReg.Regs_CRMCustID, SystemCustomerSettings.pack_manifestWaybill_UseAccountEntityAsOriginEntity, False)
                        Dim isUsageOfAccountEntityAsOriginEntityEnabled As Boolean = False
                        ' Boolean.TryParse accepts only True or False, ignoring case and
                        ' surrounding white space. A value of " true " enables the override, while
                        ' "1" or "yes" fails to parse and the flag stays False.
                        If useAccountEntityAsOriginEntityCustomerSettingRecord IsNot Nothing AndAlso
                            Boolean.TryParse(useAccountEntityAsOriginEntityCustomerSettingRecord.Value, isUsageOfAccountEntityAsOriginEntityEnabled) Then
                            useAccountEntityAsOriginEntity = isUsageOfAccountEntityAsOriginEntityEnabled
                        End If
                    End Using
                End If

                stage = "Convert Shipments"
                ' The flag and ClientInfo.Entity decide each converted waybill's origin entity. A
                ' Nothing WaybillRecords fails inside the conversion loop and is reported with
                ' stage "Convert Shipments".
                centralWaybillRecords = ConvertToCentralWaybillRecord(useAccountEntityAsOriginEntity, ClientInfo.Entity, WaybillRecords, ClientInfo.ApplicationVersion, ClientInfo.RegistrationGuid)

                stage = "call Alberel.packcentral Manifest Waybills"
                ' Passing Nothing for both invoices and items makes this the plain manifest. The
                ' other two manifest variants use the same back-office call.
                cc.Instance.ManifestWaybills(ClientInfo.Entity, centralWaybillRecords, Nothing, Nothing)
            End Using
        Catch ex As Exception
            ' The error is logged before the mail is built, so it stays recorded even if
            ' serializing or sending the mail fails.
            LogError(ex.Message & " while " & stage, "ManifestWaybills")
            ' Failures while building or sending the mail are caught separately and only logged,
            ' so no exception leaves this Sub.
            Try
                Dim attachments As Dictionary(Of String, Byte()) = New Dictionary(Of String, Byte())
                ' Encoding.Default turns the serialized XML into bytes using the runtime's default
                ' encoding. The dictionary keys are the attachment file names.
                attachments.Add("Manfiest.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(ManifestRecord)))
                attachments.Add("Shipments.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(WaybillRecords)))

                ' The mail text names the stage reached and the exception message, separated by a
                ' line break.
                Helpers.SendEmail({"ClickToShip WS Shipments Failure", "Shipments failed to be manifested while " + stage + ", due to:" + vbCrLf + ex.Message}, attachments)
            Catch ex_IN As Exception
                LogError(ex_IN.Message, "ManifestWaybills")
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ManifestWaybills, except that the CommercialInvoices dictionary is passed
    ''' straight through to the back office. Failure handling also matches: the error is logged with
    ''' its stage, then the manifest and waybills are mailed, but the invoices are not attached.
    ''' </summary>
    Public Sub ManifestWaybillsWithCommercialInvoices(ClientInfo As BusinessEntities.ClientInfo, ManifestRecord As ManifestRecord, WaybillRecords As List(Of WaybillRecord), CommercialInvoices As Dictionary(Of String, Byte())) Implements IService_6_0.ManifestWaybillsWithCommercialInvoices
        Dim stage As String = ""
        Dim centralWaybillRecords = New List(Of PackWaybillRecord)
        Dim useAccountEntityAsOriginEntity = False
        Try

            LogClientInfo(ClientInfo, ClientInfoActivity.ManifestWaybill)

            Using cc = New CoreClient(Of IClientService)
                stage = "Get the Pack Reg Record using the Reg GUID"
                Dim packReg = cc.Instance.GetPackRegistration(ClientInfo.RegistrationGuid)

                ' This is the same origin-entity lookup as in ManifestWaybills. A change to that
                ' rule needs the same edit in all three manifest methods.
                If packReg IsNot Nothing AndAlso packReg.Regs_CRMCustID <> Nothing Then
                    Using sc = New CoreClient(Of ISettingService)
                        Dim useAccountEntityAsOriginEntityCustomerSettingRecord As SystemCustomerSettingRecord =
                            sc.Instance.GetCustomerSetting(SystemCustomerSettingTypes.PackCentralWS, ClientInfo.Entity, packReg.Regs_CRMCustID, SystemCustomerSettings.pack_manifestWaybill_UseAccountEntityAsOriginEntity, False)
                        Dim isUsageOfAccountEntityAsOriginEntityEnabled As Boolean = False
                        If useAccountEntityAsOriginEntityCustomerSettingRecord IsNot Nothing AndAlso
                            Boolean.TryParse(useAccountEntityAsOriginEntityCustomerSettingRecord.Value, isUsageOfAccountEntityAsOriginEntityEnabled) Then
                            useAccountEntityAsOriginEntity = isUsageOfAccountEntityAsOriginEntityEnabled
                        End If
                    End Using
                End If

                stage = "Convert Shipments"
                centralWaybillRecords = ConvertToCentralWaybillRecord(useAccountEntityAsOriginEntity, ClientInfo.Entity, WaybillRecords, ClientInfo.ApplicationVersion, ClientInfo.RegistrationGuid)

                stage = "call Alberel.packcentral Manifest Waybills"
                ' CommercialInvoices is forwarded unchanged, even when it is Nothing, and no items
                ' dictionary is sent.
                cc.Instance.ManifestWaybills(ClientInfo.Entity, centralWaybillRecords, CommercialInvoices, Nothing)
            End Using
        Catch ex As Exception
            LogError(ex.Message & " while " & stage, "ManifestWaybillsWithCommercialInvoices")
            Try
                Dim attachments As Dictionary(Of String, Byte()) = New Dictionary(Of String, Byte())
                attachments.Add("Manfiest.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(ManifestRecord)))
                attachments.Add("Shipments.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(WaybillRecords)))

                Helpers.SendEmail({"ClickToShip WS Shipments Failure", "Shipments failed to be manifested while " + stage + ", due to:" + vbCrLf + ex.Message}, attachments)
            Catch ex_IN As Exception
                LogError(ex_IN.Message, "ManifestWaybillsWithCommercialInvoices")
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Adds per-waybill line items to the invoice manifest. Each client item list is converted into
    ''' a list of the back office's ShipmentItem, kept under the same waybill-number key, and the
    ''' result is submitted with the invoices.
    ''' </summary>
    Public Sub ManifestWaybillsWithCommercialInvoicesAndItems(ClientInfo As BusinessEntities.ClientInfo, ManifestRecord As ManifestRecord, WaybillRecords As List(Of WaybillRecord), CommercialInvoices As Dictionary(Of String, Byte()), WaybillItems As Dictionary(Of String, List(Of WaybillItemRecord))) Implements IService_6_0.ManifestWaybillsWithCommercialInvoicesAndItems
        Dim stage As String = ""
        Dim centralWaybillRecords = New List(Of PackWaybillRecord)
        ' Starts empty and is always passed on, so a request without items sends an empty
        ' dictionary instead of Nothing.
        Dim centralWaybillItems = New Dictionary(Of String, List(Of ShipmentItem))
        Dim useAccountEntityAsOriginEntity = False
        Try

            LogClientInfo(ClientInfo, ClientInfoActivity.ManifestWaybill)

            Using cc = New CoreClient(Of IClientService)
                stage = "Get the Pack Reg Record using the Reg GUID"
                Dim packReg = cc.Instance.GetPackRegistration(ClientInfo.RegistrationGuid)

                If packReg IsNot Nothing AndAlso packReg.Regs_CRMCustID <> Nothing Then
                    Using sc = New CoreClient(Of ISettingService)
                        Dim useAccountEntityAsOriginEntityCustomerSettingRecord As SystemCustomerSettingRecord =
                            sc.Instance.GetCustomerSetting(SystemCustomerSettingTypes.PackCentralWS, ClientInfo.Entity, packReg.Regs_CRMCustID, SystemCustomerSettings.pack_manifestWaybill_UseAccountEntityAsOriginEntity, False)
                        Dim isUsageOfAccountEntityAsOriginEntityEnabled As Boolean = False
                        If useAccountEntityAsOriginEntityCustomerSettingRecord IsNot Nothing AndAlso
                            Boolean.TryParse(useAccountEntityAsOriginEntityCustomerSettingRecord.Value, isUsageOfAccountEntityAsOriginEntityEnabled) Then
                            useAccountEntityAsOriginEntity = isUsageOfAccountEntityAsOriginEntityEnabled
                        End If
                    End Using
                End If

                stage = "Convert Shipments"
                centralWaybillRecords = ConvertToCentralWaybillRecord(useAccountEntityAsOriginEntity, ClientInfo.Entity, WaybillRecords, ClientInfo.ApplicationVersion, ClientInfo.RegistrationGuid)

                ' Skipped when WaybillItems is Nothing or empty. The keys come from a Dictionary
                ' and cannot repeat, so the Add below cannot meet a duplicate key.
                If WaybillItems IsNot Nothing AndAlso WaybillItems.Count > 0 Then
                    For Each waybill As KeyValuePair(Of String, List(Of WaybillItemRecord)) In WaybillItems
                        Dim waybillNumber As String = waybill.Key
                        Dim items As List(Of WaybillItemRecord) = waybill.Value

                        ' ConvertAll keeps the items' order and count, one ShipmentItem per
                        ' WaybillItemRecord. A waybill whose list is Nothing throws here, and the
                        ' mail reports stage "Convert Shipments". CustomsValue gets only its
                        ' Value, taken from UnitPrice.
                        centralWaybillItems.Add(waybillNumber, items.ConvertAll(Function(o As WaybillItemRecord) _
                                                                                        New ShipmentItem With {
                                                                                            .GoodsDescription = o.Description,
                                                                                            .CommodityCode = o.HsCode,
                                                                                            .CountryOfOrigion = o.ManufacturingCountry,
                                                                                            .Quantity = o.Quantity,
                                                                                            .Reference = o.Reference,
                                                                                            .CustomsValue = New Money With {
                                                                                                .Value = o.UnitPrice
                                                                                            },
                                                                                            .PackageType = o.UnitType
                                                                                        }))
                    Next
                End If

                stage = "call Alberel.packcentral Manifest Waybills"
                ' Waybill-number keys are sent as given. Nothing here checks that each key matches
                ' a waybill in WaybillRecords.
                cc.Instance.ManifestWaybills(ClientInfo.Entity, centralWaybillRecords, CommercialInvoices, centralWaybillItems)

            End Using
        Catch ex As Exception
            LogError(ex.Message & " while " & stage, "ManifestWaybillsWithCommercialInvoicesAndItems")
            Try
                Dim attachments As Dictionary(Of String, Byte()) = New Dictionary(Of String, Byte())
                attachments.Add("Manfiest.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(ManifestRecord)))
                attachments.Add("Shipments.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(WaybillRecords)))

                Helpers.SendEmail({"ClickToShip WS Shipments Failure", "Shipments failed to be manifested while " + stage + ", due to:" + vbCrLf + ex.Message}, attachments)
            Catch ex_IN As Exception
                LogError(ex_IN.Message, "ManifestWaybillsWithCommercialInvoicesAndItems")
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Creates a registration for an account and returns its new GUID through the ByRef ClientInfo.
    ''' The back office signals success through Success and failure text through stage, which
    ''' becomes the Description when Success is False. Exceptions become Result False with the
    ''' exception message.
    ''' </summary>
    Public Function RegisterCustomer(ByRef ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String, PINNumber As String, CountryCode As String, ByRef Entity As String) As Contracts.CallResponse Implements IService_6_0.RegisterCustomer
        Dim stage As String = ""
        Dim User As New BusinessEntities.ClientInfo
        Dim Success As Boolean
        Dim oResponse As New Contracts.CallResponse
        Try
            ' Logged before the registration exists, so the log record carries whatever
            ' RegistrationGuid the client sent.
            LogClientInfo(ClientInfo, ClientInfoActivity.RegisterCustomer)

            Using cc = New CoreClient(Of IClientService)
                ' Success starts False, so the response is a failure unless this call sets it.
                ' stage goes in empty, and whatever it holds afterwards is what the client reads
                ' as the reason.
                Dim NewGuid = cc.Instance.RegisterCustomer(AccountNumber, PINNumber, CountryCode, Entity, stage, Success)
                If Success Then
                    ' ClientInfo is ByRef, so after return the caller's ClientInfo carries the new
                    ' GUID.
                    ClientInfo.RegistrationGuid = NewGuid
                    oResponse.Result = True
                Else
                    oResponse.Result = False
                    oResponse.Description = stage
                End If
            End Using
            Return oResponse
        Catch ex As Exception
            LogError(ex.Message, "RegisterCustomer")
            oResponse.Result = False
            oResponse.Description = ex.Message
            Return oResponse
        End Try
    End Function

    ''' <summary>
    ''' Removes an account from the client's registration. As a Sub that only logs exceptions, it
    ''' gives the caller no way to tell whether the removal happened.
    ''' </summary>
    Public Sub RemoveAccount(ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String) Implements IService_6_0.RemoveAccount
        Try
            LogClientInfo(ClientInfo, ClientInfoActivity.RemoveAccount)

            Using cc = New CoreClient(Of IClientService)
                cc.Instance.RemoveAccount(ClientInfo.RegistrationGuid, AccountNumber, ClientInfo.Entity)
            End Using
        Catch ex As Exception
            LogError(ex.Message, "RemoveAccount")
        End Try
    End Sub

    Public Function TrackWaybill(ClientInfo As BusinessEntities.ClientInfo, TrackRequestRecord As TrackRequestRecord, ByRef TrackResponseRecords As List(Of TrackResponseRecord)) As Contracts.CallResponse Implements IService_6_0.TrackWaybill
        ' The worker does the tracking lookup. Its TrackResponseRecords replace the caller's list,
        ' and its CallResponse is returned as is.
        Using PTrackWaybill = New PTrackWaybill(ClientInfo, TrackRequestRecord)
            PTrackWaybill.Execute()
            TrackResponseRecords = PTrackWaybill.TrackResponseRecords
            Return PTrackWaybill.CallResponse
        End Using
    End Function

    Public Sub DeleteAddressBook(ClientInfo As BusinessEntities.ClientInfo) Implements IService_6_0.DeleteAddressBook
    End Sub

    Public Function GetNews(ClientInfo As BusinessEntities.ClientInfo, ByRef NewsRecords As List(Of NewsRecord)) As Contracts.CallResponse Implements IService_6_0.GetNews
        ' The worker's NewsRecords replace the caller's list, and its CallResponse is returned
        ' unchanged.
        Using getnewsclient = New PGetNews(ClientInfo)
            getnewsclient.Execute()
            NewsRecords = getnewsclient.NewsRecords
            Return getnewsclient.CallResponse
        End Using
    End Function

    ''' <summary>
    ''' Reaching this method is the test itself. Result and the response are always True, because
    ''' LogClientInfo swallows its own errors and nothing else here can fail.
    ''' </summary>
    Public Function TestConnectivity(ClientInfo As BusinessEntities.ClientInfo, ByRef Result As Boolean) As Contracts.CallResponse Implements IService_6_0.TestConnectivity
        Result = True
        LogClientInfo(ClientInfo, ClientInfoActivity.TestConnectivity)
        Return New Contracts.CallResponse(True)
    End Function

    Public Function IsAddressBookAvailable(ClientInfo As BusinessEntities.ClientInfo, ByRef AddressBookAvailable As Boolean, ByRef SavedAddressBookDate As Date?) As Contracts.CallResponse Implements IService_6_0.IsAddressBookAvailable
        Return Nothing
    End Function

    ''' <summary>
    ''' Stores the client's zipped address book under its registration. Each upload gets a new
    ''' BackupReference GUID that is made here and not returned to the caller. Failures are only
    ''' logged.
    ''' </summary>
    Public Sub SendAddressBook(ClientInfo As BusinessEntities.ClientInfo, ZippedAddressBookDatabase() As Byte) Implements IService_6_0.SendAddressBook
        Try
            Using cc = New CoreClient(Of IClientService)
            Dim AddressBookRecord = New PackClientAddressBookRecord
            LogClientInfo(ClientInfo, ClientInfoActivity.SendAddressBook)

            ' The bytes are stored exactly as received; nothing here unzips them or checks their
            ' size.
            AddressBookRecord.AddressBook = ZippedAddressBookDatabase
            AddressBookRecord.RegistrationGUID = ClientInfo.RegistrationGuid
            AddressBookRecord.BackupReference = Guid.NewGuid
            cc.Instance.SendAddressBook(AddressBookRecord, ClientInfo.RegistrationGuid)
            End Using
        Catch ex As Exception
            LogError(ex.Message, "SendAddressBook")
        End Try
    End Sub

    ''' <summary>
    ''' Fetches a stored address book by registration and RestoreReference. On success the bytes
    ''' come back through ZippedAddressBookDatabase. On failure Result is False and the ByRef array
    ''' keeps what the caller sent, since the assignment never ran.
    ''' </summary>
    Public Function GetAddressBook(ClientInfo As BusinessEntities.ClientInfo, RestoreReference As Guid, ByRef ZippedAddressBookDatabase() As Byte) As Contracts.CallResponse Implements IService_6_0.GetAddressBook
        ' As in AddAccount, the client is created outside the Try, so an exception from
        ' constructing it reaches the caller.
        Using cc = New CoreClient(Of IClientService)
        Dim Response = New Contracts.CallResponse
        Dim Stage As String = ""

        Try
            LogClientInfo(ClientInfo, ClientInfoActivity.GetAddressBook)

            ZippedAddressBookDatabase = cc.Instance.GetAddressBook(ClientInfo.RegistrationGuid, RestoreReference)
            Response.Result = True
            Return Response
        Catch ex As Exception
            LogError(ex.Message & " " & Stage, "GetAddressBook")
            Response.Result = False
            Response.Description = ex.Message
            Return Response
        End Try
        End Using
    End Function

    ''' <summary>
    ''' Records which client did what: the activity, app version, entity, OS version and
    ''' registration. It is public but not part of the service contract. Callers pass
    ''' ClientInfoActivity members as the activity. Every caller relies on this method swallowing
    ''' its own failures, so logging cannot abort the operation being logged.
    ''' </summary>
    Public Sub LogClientInfo(ClientInfo As BusinessEntities.ClientInfo, Activity As Integer)
        Try
            Using cc = New CoreClient(Of IClientService)
            Dim Record = New PackClientInfoLogRecord
            Record.Activity = Activity
            Record.AppVersion = ClientInfo.ApplicationVersion
            Record.Entity = ClientInfo.Entity
            Record.OSVersion = ClientInfo.OSWindowsVersion
            Record.RegGuid = ClientInfo.RegistrationGuid
            ' Date.Now is the server's local time, not UTC.
            Record.TS = Date.Now
            cc.Instance.LogClientInfo(Record)
            End Using
        Catch ex As Exception
            LogError(ex.Message, "LogClientInfo")
        End Try
    End Sub

    ''' <summary>
    ''' Prices a shipment. The client's record is converted and sent to CalculateHAWBCharges, and
    ''' then Amount, Currency and UsedAccountRate are copied back into the caller's ByRef record.
    ''' Every other field stays as sent. The copy-back happens whatever Result the back office
    ''' returns, and that Result and Description are passed on unchanged.
    ''' </summary>
    Public Function CalculateRate(ClientInfo As BusinessEntities.ClientInfo, ByRef CalculateRateRecord As RateCalculationRecord) As Contracts.CallResponse Implements IService_6_0.CalculateRate
        Dim stage As String = ""
        Dim centralRateCalculationRecord As PackRateCalculationRecord
        Dim oResponse = New Contracts.CallResponse
        Try
            If Helpers.ValidateVersion(ClientInfo) Then
                stage = "Convert Shipments"
                Using cc = New CoreClient(Of IClientService)
                    centralRateCalculationRecord = New PackRateCalculationRecord
                    ' The conversion builds a new record from CalculateRateRecord. A Nothing input
                    ' throws here and is reported with stage "Convert Shipments".
                    centralRateCalculationRecord = ConvertToPackRateCalculationEntity(CalculateRateRecord)

                    stage = "Calculate Charges"
                    Dim response As Core.CallResponse = cc.Instance.CalculateHAWBCharges(centralRateCalculationRecord)
                    ' These values are read from the object passed to CalculateHAWBCharges. The
                    ' caller gets a new amount only if that call fills in that same object.
                    CalculateRateRecord.Amount = centralRateCalculationRecord.Amount
                    CalculateRateRecord.Currency = centralRateCalculationRecord.Currency
                    CalculateRateRecord.UsedAccountRate = centralRateCalculationRecord.UsedAccountRate

                    oResponse.Result = response.Result
                    oResponse.Description = response.Description
                    Return oResponse
                End Using
            Else
                ' Caught below, so an outdated client gets Result False with this message. stage
                ' is still empty at this point, so the logged text ends with "while".
                Throw New Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            LogError(ex.Message & " while " & stage, "CalculateRate")
            oResponse.Result = False
            oResponse.Description = ex.Message
            Return oResponse
        End Try
    End Function

    ''' <summary>
    ''' The new address goes straight through with no format check here. Failures are only logged,
    ''' and the caller is not told.
    ''' </summary>
    Public Sub UpdateRegistrationEmail(ClientInfo As BusinessEntities.ClientInfo, EmailAddress As String) Implements IService_6_0.UpdateRegistrationEmail
        Try
            Using cc = New CoreClient(Of IClientService)
            cc.Instance.UpdateRegistrationEmail(ClientInfo.RegistrationGuid, EmailAddress)
            End Using
        Catch ex As Exception
            LogError(ex.Message, "UpdateRegistrationEmail")
        End Try

    End Sub

    Public Function GetProductTypesServices(ClientInfo As BusinessEntities.ClientInfo, ByRef ProductTypes As List(Of ProductRecord), ByRef ProductServices As List(Of ServiceRecord)) As Contracts.CallResponse Implements IService_6_0.GetProductTypesServices
        ' One Execute fills both lists, and each replaces the caller's ByRef list.
        Using productsServicesClient = New PGetProductTypesServices(ClientInfo)
            productsServicesClient.Execute()
            ProductTypes = productsServicesClient.ProductTypes
            ProductServices = productsServicesClient.ProductServices

            Return productsServicesClient.CallResponse
        End Using
    End Function

    Public Function GetRoadFrieghtSettings(ClientInfo As BusinessEntities.ClientInfo, ByRef RoadFreightSettings As List(Of RoadFreightSettingRecord)) As Contracts.CallResponse Implements IService_6_0.GetRoadFrieghtSettings
        ' The worker's settings list replaces the caller's, and its CallResponse is returned.
        Using roadFrieghtClient = New PGetRoadFrieghtSettings(ClientInfo)
            roadFrieghtClient.Execute()
            RoadFreightSettings = roadFrieghtClient.RoadFreightSettings

            Return roadFrieghtClient.CallResponse
        End Using
    End Function

    ''' <summary>
    ''' Reads three public-website settings for the client's entity into the caller's
    ''' LocalSettingRecord. The export and domestic dimensional factors are read as integers and the
    ''' cut-off time as text. The entity code is first resolved to a SysCompany through DAL, because
    ''' the settings service is keyed by the company Id.
    ''' </summary>
    Public Function GetLocalSettings(ClientInfo As BusinessEntities.ClientInfo, ByRef LocalSettingRecord As LocalSettingRecord) As Contracts.CallResponse Implements IService_6_0.GetLocalSettings
        Dim oResponse = New Contracts.CallResponse
        Dim stage As String = String.Empty

        Try
            Dim expDimensionalFactor As Integer
            Dim domDimensionalFactor As Integer
            Dim cutOffTime As String = String.Empty
            Dim entity As SysCompany = Nothing
            Using dataAccess As New DAL
                ' If GetEntity returns Nothing for an unknown code, reading entity.Id below
                ' throws, and the Catch turns that into a failed response.
                entity = dataAccess.GetEntity(ClientInfo.Entity)
            End Using

            Using cc = New CoreClient(Of Elsazo.AlbeRel.Alerting.Contracts.ISettingService)

                ' Convert.ToInt32 maps a Nothing setting to 0 and parses a string such as "5000"
                ' to 5000. Text that is not an integer throws FormatException, which fails the
                ' whole call.
                expDimensionalFactor = Convert.ToInt32(cc.Instance.GetSetting(SystemSettingTypes.PublicWebSite, entity.Id, SystemSettings.DimentionalFactor, True))
                domDimensionalFactor = Convert.ToInt32(cc.Instance.GetSetting(SystemSettingTypes.PublicWebSite, entity.Id, SystemSettings.DomesticDimensionalFactor, True))
                ' Calling ToString on a Nothing cut-off setting throws and fails the whole call.
                ' The factors above fall back to 0 instead.
                cutOffTime = (cc.Instance.GetSetting(SystemSettingTypes.PublicWebSite, entity.Id, SystemSettings.CutOffTime, True)).ToString()

            End Using
            ' The record is written only after all three reads succeed, so any failure leaves the
            ' caller's LocalSettingRecord unchanged. A Nothing record throws here and is reported
            ' as a failure.
            LocalSettingRecord.ExpDimensionalFactor = expDimensionalFactor
            LocalSettingRecord.DOMDimensionalFactor = domDimensionalFactor
            LocalSettingRecord.CutoffTime = cutOffTime
            oResponse.Result = True
            oResponse.Description = String.Empty
        Catch ex As Exception
            LogError(ex.Message & " while " & stage, "GetLocalSettings")
            oResponse.Result = False
            oResponse.Description = ex.Message
        End Try

        ' Single exit point: both the success and failure branches fill oResponse, which is
        ' returned here.
        Return oResponse
    End Function


    '' <summary>
    ''  Checks if any upgrade available 
    '' </summary>
    Public Function CheckForUpdates(ClientInfo As BusinessEntities.ClientInfo, ByRef UpgradeTaskRecords As List(Of Elsazo.ClientApps.ClicktoShip.DBs.DataEntities.UpgradeTaskRecord)) As Contracts.CallResponse Implements IService_6_0.CheckForUpdates
        ' The worker receives the caller's list, and after Execute its own list replaces it.
        Using PCheckForUpdates = New PCheckForUpdates(ClientInfo, UpgradeTaskRecords)
            PCheckForUpdates.Execute()
            UpgradeTaskRecords = PCheckForUpdates.UpgradeTaskRecords
            Return PCheckForUpdates.CallResponse
        End Using
    End Function

    '' <summary>
    '' Log an exception in web app 
    '' </summary>
    Public Sub LogException(ClientInfo As BusinessEntities.ClientInfo, Message As String) Implements IService_6_0.LogException
        ' The worker receives the client's message together with a fixed application name string.
        Using PLogException = New PLogException(ClientInfo, Message, "Elsazo.ClientApps.ClickToShip")
            PLogException.Execute()
        End Using
    End Sub

    Public Function GetEntityLocalSettings(ClientInfo As BusinessEntities.ClientInfo, ByRef EntitySettings As EntitySettings) As Contracts.CallResponse Implements IService_6_0.GetEntityLocalSettings
        ' The worker's EntitySettings replace the caller's, and its CallResponse is returned.
        Using getEntityLocalSettingClient = New PGetEntityLocalSettings(ClientInfo)
            getEntityLocalSettingClient.Execute()
            EntitySettings = getEntityLocalSettingClient.EntitySettings

            Return getEntityLocalSettingClient.CallResponse
        End Using
    End Function

#End Region

#Region " Private Methods "

    ''  -----------------------------------------------------------------------------------------------------------------------------------------------------
    '' <summary>
    ''  Converts the given input into a pack rate calculation entity
    '' </summary>
    Private Function ConvertToPackRateCalculationEntity(CalculateRateRecords As RateCalculationRecord) As PackRateCalculationRecord
        ' Copies the client's rate request field by field into a new back-office record and leaves
        ' the input unchanged. Amount, Currency and UsedAccountRate are copied too, so whatever
        ' the client sent in them reaches the back office as starting values.
        Return New PackRateCalculationRecord With {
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
                                                .Weight = CalculateRateRecords.Weight,
                                                .WeightUnit = CalculateRateRecords.WeightUnit
                                            }
    End Function

    ''  -----------------------------------------------------------------------------------------------------------------------------------------------------
    '' <summary>
    ''  Converts the given input into a pack rate calculation entity
    '' </summary>
    Private Function ConvertToPackRateCalculationEntity(RateCalculateRecord As RateCalculateRecord) As PackRateCalculationRecord
        ' Makes the same copy as the RateCalculationRecord overload, plus services, COD and
        ' insurance. The client's CODAmount and InsuranceAmount go into the back office's CODValue
        ' and InsuranceValue. Overload resolution picks this version only for a
        ' RateCalculateRecord argument.
        Return New PackRateCalculationRecord With {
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

    ''  -----------------------------------------------------------------------------------------------------------------------------------------------------
    '' <summary>
    ''  Converts the given input into a PackWaybillRecord
    '' </summary>
    Private Function ConvertToCentralWaybillRecord(UseAccountEntityAsOriginEntity As Boolean, AccountEntity As String, ClientWaybills As List(Of WaybillRecord),
                                                   ApplicationVersion As Integer, PackRegistrationGuid As Guid) As List(Of PackWaybillRecord)
        ' Builds one PackWaybillRecord per client waybill, in input order. Most fields are copied
        ' and several are fixed defaults. A few rules change values: zero weights become 0.5,
        ' short receiver addresses are padded, COD adds a service code, and customs extras are
        ' packed as JSON. An empty list gives an empty result, and a Nothing list throws from the
        ' loop.
        Dim CentralWaybills = New List(Of PackWaybillRecord)
        For Each record As WaybillRecord In ClientWaybills

            Dim CentralWaybillRecord = New PackWaybillRecord
            ' Third-party entity and country are set only for payment method "3"; other methods
            ' leave them at their defaults. The third-party account number below is copied for
            ' every method.
            If record.Payment_method = "3" Then
                ' due to discreptncy between CTS and PC data concept for ThirdPary payments, for CTS, entity is applicable value ("AN", "QA", ...) for PC, entity is the customer type (defined in EventType tbl) as per CTS
                CentralWaybillRecord.Thrd_Entity = record.AccountEntity ' entity
                CentralWaybillRecord.Thrd_Country = record.Account_CountryCode ' customer type (defined in EventType tbl) as per CTS           
            End If
            CentralWaybillRecord.Thrd_Acct_No = record.ThirdParty_Acc_No
            CentralWaybillRecord.Rcpt_Acct_No = record.Rcpt_Acct_No
            ' A zero chargeable weight is sent as 0.5; for example, 0 becomes 0.5 while 2.3 stays
            ' 2.3. Only exactly zero is replaced, so negative values pass through.
            CentralWaybillRecord.Chargeable_Weight = If(record.Chargeable_Weight = 0, 0.5, record.Chargeable_Weight)
            CentralWaybillRecord.COD_Currency = record.COD_Currency
            CentralWaybillRecord.COD_Value = record.COD_Value
            CentralWaybillRecord.Comments = record.Comments
            ' CreatedBy, Cube and the empty location, reference, address-line and state fields
            ' below are fixed defaults, not read from the client record.
            CentralWaybillRecord.CreatedBy = String.Empty
            CentralWaybillRecord.Cube = 0
            CentralWaybillRecord.CubeUnit = record.Volume_Unit
            CentralWaybillRecord.Customs_Currency = record.Customs_Currency
            CentralWaybillRecord.Customs_Value = record.Customs_Value
            CentralWaybillRecord.Description_Of_Goods = record.Description_Of_Goods
            CentralWaybillRecord.Dest_Entity = record.Dest_Code
            CentralWaybillRecord.Dest_Location = String.Empty
            CentralWaybillRecord.Dimensions = String.Empty
            CentralWaybillRecord.ExeVersion = ApplicationVersion
            CentralWaybillRecord.ForeignHAWBNumber = String.Empty
            CentralWaybillRecord.Goods_OriginCountry = String.Empty
            CentralWaybillRecord.Manifest_ID = record.Manifest_ID
            CentralWaybillRecord.No_of_Pieces = record.No_of_Pieces
            ' The origin is either the account entity for every waybill or each waybill's own
            ' Origin_Code. The caller decides which, once per call, from the customer setting.
            CentralWaybillRecord.Origin_Entity = If(UseAccountEntityAsOriginEntity, AccountEntity, record.Origin_Code)
            CentralWaybillRecord.Origin_Location = String.Empty
            CentralWaybillRecord.Payment_method = record.Payment_method
            CentralWaybillRecord.Product_Group = record.Product_Group '' in Central Code is product group 
            CentralWaybillRecord.Product_Type = record.Product
            'This is to fix the [validation] error happened only when submitting the shipments from ServerCenter
            If String.IsNullOrEmpty(record.Rcpt_Addr1) Then
                CentralWaybillRecord.Rcpt_Addr1 = "Address"
            ElseIf record.Rcpt_Addr1.Trim.Length < 2 Then
                CentralWaybillRecord.Rcpt_Addr1 = "Address " + record.Rcpt_Addr1
            Else
                CentralWaybillRecord.Rcpt_Addr1 = record.Rcpt_Addr1
            End If
            CentralWaybillRecord.Rcpt_Addr2 = String.Empty
            CentralWaybillRecord.Rcpt_Addr3 = String.Empty
            CentralWaybillRecord.Rcpt_City = record.Rcpt_City
            CentralWaybillRecord.Rcpt_Country = record.Rcpt_Country
            CentralWaybillRecord.Rcpt_Email = record.Rcpt_Email
            CentralWaybillRecord.Rcpt_Fax = record.Rcpt_Fax
            ' Receiver and shipper mobile numbers both come from the client's second phone field.
            CentralWaybillRecord.Rcpt_Mobile = record.Rcpt_Phone2
            CentralWaybillRecord.Rcpt_Name = record.Rcpt_Name
            CentralWaybillRecord.Rcpt_Phone1 = record.Rcpt_Phone1
            CentralWaybillRecord.Rcpt_Ref = record.Rcpt_Ref
            CentralWaybillRecord.Rcpt_ContDept = record.Rcpt_Co_Dept
            CentralWaybillRecord.Rcpt_Ref_No = String.Empty
            CentralWaybillRecord.Rcpt_Ref2 = String.Empty
            CentralWaybillRecord.Rcpt_State = String.Empty
            CentralWaybillRecord.Rcpt_Zip = record.Rcpt_Zip
            CentralWaybillRecord.Services = record.Services
            CentralWaybillRecord.Ship_Date = record.Ship_Date
            CentralWaybillRecord.Shpr_Acct_No = record.Shpr_Acct_No
            CentralWaybillRecord.Shpr_Addr1 = record.Shpr_Addr1
            CentralWaybillRecord.Shpr_City = record.Shpr_City
            CentralWaybillRecord.Shpr_ContDept = record.Shpr_Dept
            CentralWaybillRecord.Shpr_Country = record.Shpr_Country
            CentralWaybillRecord.Shpr_Email = record.Shpr_Email
            CentralWaybillRecord.Shpr_Fax = record.Shpr_Fax
            CentralWaybillRecord.Shpr_Mobile = record.Shpr_Phone2
            ' The shipper name takes the company, while the person's name goes into Shpr_SentBy.
            ' Shpr_Ref and Shpr_Ref_No both take Shpr_Ref_No.
            CentralWaybillRecord.Shpr_Name = record.Shpr_Company
            CentralWaybillRecord.Shpr_Phone1 = record.Shpr_Phone1
            CentralWaybillRecord.Shpr_Ref = record.Shpr_Ref_No
            CentralWaybillRecord.Shpr_Ref_No = record.Shpr_Ref_No
            CentralWaybillRecord.Shpr_Ref2 = record.Shpr_Ref_No2
            CentralWaybillRecord.Shpr_SentBy = record.Shpr_Name
            CentralWaybillRecord.Shpr_State = record.Shpr_State
            CentralWaybillRecord.Shpr_Zip = record.Shpr_Zip
            ' A fixed SourceID is stamped on every waybill this method converts.
            CentralWaybillRecord.SourceID = 21
            ' TS is the server's local time at conversion, not the ship date.
            CentralWaybillRecord.TS = Date.Now
            CentralWaybillRecord.Waybill_No = record.Waybill_No
            ' Every converted waybill carries the caller's registration GUID, whatever the client
            ' record holds.
            CentralWaybillRecord.Waybill_PACKRegGUID = PackRegistrationGuid
            CentralWaybillRecord.Waybill_Ref = record.Waybill_Ref
            ' The same zero-to-0.5 rule as chargeable weight, applied separately. A record with
            ' weight 0 and chargeable weight 3 is sent as 0.5 and 3.
            CentralWaybillRecord.Weight = If(record.Shpt_Weight = 0, 0.5, record.Shpt_Weight)
            CentralWaybillRecord.Weight_Unit = record.Weight_Unit
            CentralWaybillRecord.Notify_Other_Delivery = False
            CentralWaybillRecord.Notify_Other_Email = String.Empty
            CentralWaybillRecord.Notify_Other_Shipper = False
            CentralWaybillRecord.Notify_Receiver_Delivery = record.Notify_Receiver_Delivery
            CentralWaybillRecord.Notify_Receiver_Shipping = record.Notify_Receiver_Shipping
            CentralWaybillRecord.Notify_Shipper_Delivery = record.Notify_Shipper_Delivery
            CentralWaybillRecord.Notify_Shipper_Shipping = record.Notify_Shipper_Shipping
            CentralWaybillRecord.CollectionGUID = record.CollectionGUID
            ' Dimensions is reassigned here from the client record, so the empty value set earlier
            ' does not last.
            CentralWaybillRecord.Dimensions = record.Dimensions


            ' part of the change request for adding services
            ' check if COD_Currency contains a value
            ' if yes - then add COD to services
            If Not String.IsNullOrEmpty(CentralWaybillRecord.COD_Currency) Then
                ' The COD service code is added only when a currency is given and the value is
                ' positive. With COD 100 in some currency, empty Services becomes "CODS" and an
                ' existing "A" becomes "A,CODS". A COD value of 0, or no currency, leaves Services
                ' unchanged.
                If CentralWaybillRecord.COD_Value > 0 Then
                    If String.IsNullOrEmpty(CentralWaybillRecord.Services) Then
                        CentralWaybillRecord.Services = "CODS"
                    Else
                        CentralWaybillRecord.Services &= ",CODS"
                    End If
                End If
            End If

            ' changing WVS to SHLD
            'records coming from client (shipment import) needs to be mapped correctly
            CentralWaybillRecord.Insurance_Value = record.ShieldAmount
            ' Insurance value and currency are taken from the client record's shield fields.
            CentralWaybillRecord.Insurance_Cur = record.ShieldCurrency

            ' Customs and profile extras collected here become one JSON array, in the order the
            ' checks below add them. Empty strings and Nothing are skipped.
            Dim additionalFields = New List(Of ShipmentAdditionalField)
            If Not String.IsNullOrEmpty(record.ShipperTaxID) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "ShipperTaxIDVATEINNumber", .Value = record.ShipperTaxID})

            If Not String.IsNullOrEmpty(record.ConsigneeTaxID) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "ConsigneeTaxIDVATEINNumber", .Value = record.ConsigneeTaxID})

            If Not String.IsNullOrEmpty(record.InvoiceNumber) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "InvoiceNumber", .Value = record.InvoiceNumber})

            If Not String.IsNullOrEmpty(record.InvoiceDate) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "InvoiceDate", .Value = record.InvoiceDate})

            If Not String.IsNullOrEmpty(record.ShortCode) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "ShipmentProfile", .Code = "AddressShortCode", .Value = record.ShortCode})
            'now this data is added to waybill at cts, so that it can be synced when customer registered with cts server 
            If record.TaxPaid = True Then

                ' TaxPaid is stored as a Boolean. TaxAmount is added only alongside it, rounded to
                ' two places with Math.Round's default to-even rule, so 2.125 becomes 2.12. A
                ' positive TaxAmount without TaxPaid is not sent.
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "TaxPaid", .Value = record.TaxPaid})
                If record.TaxAmount > 0 Then
                    additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "TaxAmount", .Value = Math.Round(record.TaxAmount, 2)})
                End If

            End If

            ' ExporterType, IOSS and the two EORI numbers follow the same skip-if-empty rule, all
            ' under the customs category.
            If Not String.IsNullOrEmpty(record.ExporterType) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "ExporterType", .Value = record.ExporterType})
            ' IOSS
            If Not String.IsNullOrEmpty(record.Shipper_IOSS) Then _
                 additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "IOSS", .Value = record.Shipper_IOSS})

            ' EORI
            If Not String.IsNullOrEmpty(record.ShipperEORI) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "ShipperEORI", .Value = record.ShipperEORI})
            If Not String.IsNullOrEmpty(record.ConsigneeEORI) Then _
                additionalFields.Add(New ShipmentAdditionalField With {.CategoryName = "CustomsClearance", .Code = "ConsigneeEORI", .Value = record.ConsigneeEORI})


            ' When there are no extras, AdditionalProperties keeps its default instead of being
            ' set to an empty JSON array.
            If additionalFields.Count > 0 Then
                CentralWaybillRecord.AdditionalProperties = JsonConvert.SerializeObject(additionalFields)
            End If

            CentralWaybills.Add(CentralWaybillRecord)
        Next
        Return CentralWaybills
    End Function


    ''' <summary>
    ''' Errors in this class go through here and are logged under the method name with the CS_ERR
    ''' type. Callers append the stage to the message themselves.
    ''' </summary>
    Private Sub LogError(ErrorMessage As String, MethodName As String)
        Helpers.LogExceptions(MethodName, ErrorMessage, ErrorType.CS_ERR)
    End Sub


#End Region

#Region " Unused Methods "

    Public Function SubmitPickupRequest(ClientInfo As BusinessEntities.ClientInfo, ByRef PickupRequestRecord As DataEntities.PickupRecord, VehicleType As String, WaybillRecords As List(Of WaybillRecord)) As Contracts.CallResponse Implements IService_6_0.SubmitPickupRequest
        ' Passes the vehicle type to the worker. As in LogPickupRequest, the ByRef pickup record
        ' changes only through the worker's own reference to it.
        Using pcRequest = New PSubmitPickupRequest(ClientInfo, PickupRequestRecord, VehicleType, WaybillRecords)
            pcRequest.Execute()
            Return pcRequest.CallResponse
        End Using
    End Function

    Public Function GetCustomerWeightFactor(ByRef CustomerAccountsWeightFactors As List(Of CustomerAccountWeightFactor)) As Contracts.CallResponse Implements IService_6_0.GetCustomerWeightFactor
        ' Takes no ClientInfo. The worker receives the caller's list, and its result list replaces
        ' it.
        Using service = New PGetCustomerWeightFactor(CustomerAccountsWeightFactors)
            service.Execute()
            CustomerAccountsWeightFactors = service.CustomerAccountsWeightFactors
            Return service.CallResponse
        End Using
    End Function

    Public Function GetRegisteredAccountsInformation(ByRef Accounts As List(Of BusinessEntities.RegisteredAccountRecord)) As Contracts.CallResponse Implements IService_6_0.GetRegisteredAccountsInformation
        Using service = New PGetRegisteredAccountsInformation(Accounts)
            service.Execute()
            ' A new list is filled from the worker's list, so the caller gets a separate list
            ' object. AddRange throws ArgumentNullException if the worker's Accounts is Nothing,
            ' and nothing here catches it.
            Accounts = New List(Of BusinessEntities.RegisteredAccountRecord)
            Accounts.AddRange(service.Accounts)
            Return service.CallResponse
        End Using
    End Function

    Public Function GetAccountsStockRanges(ByRef Accounts As List(Of BusinessEntities.RegisteredAccountRecord)) As Contracts.CallResponse Implements IService_6_0.GetAccountsStockRanges
        ' Unlike GetRegisteredAccountsInformation, this hands back the worker's own list object.
        Using service = New PGetAccountsStockRanges(Accounts)
            service.Execute()
            Accounts = service.Accounts
            Return service.CallResponse
        End Using
    End Function

    Public Function RegisterAccount(ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String, AccountPin As String, Entity As String, ByRef RegisteredAccountRecord As BusinessEntities.RegisteredAccountRecord) As Contracts.CallResponse Implements IService_6_0.RegisterAccount
        ' The worker receives the account credentials and the caller's record, and its record
        ' replaces the caller's after Execute.
        Using service = New PRegisterAccount(ClientInfo, AccountNumber, AccountPin, Entity, RegisteredAccountRecord)
            service.Execute()
            RegisteredAccountRecord = service.RegisteredAccountRecord
            Return service.CallResponse
        End Using
    End Function

    Public Function GetSchemes(ByRef SchemeRecords As List(Of DataEntities.SchemeRecord), ByRef SchemesPropertiesRecords As List(Of SchemesPropertyRecord)) As Contracts.CallResponse Implements IService_6_0.GetSchemes
        ' Needs no client information, and both lists come from one Execute.
        Using PGetSchemes As New PGetSchemes
            PGetSchemes.Execute()
            SchemeRecords = PGetSchemes.SchemeRecords
            SchemesPropertiesRecords = PGetSchemes.SchemesPropertiesRecords

            Return PGetSchemes.CallResponse
        End Using
    End Function

    Public Function CalculateRateNew(ClientInfo As BusinessEntities.ClientInfo, ByRef RateCalculateRecord As RateCalculateRecord) As Contracts.CallResponse Implements IService_6_0.CalculateRateNew
        ' Pricing happens in PCalculateRateNew, not on CalculateRate's path above. The worker's
        ' record replaces the caller's.
        Using PCalculateRateNew = New PCalculateRateNew(ClientInfo, RateCalculateRecord)
            PCalculateRateNew.Execute()
            RateCalculateRecord = PCalculateRateNew.RateCalculateRecord
            Return PCalculateRateNew.CallResponse
        End Using
    End Function

    Public Function GetRegisteredAccountsSettings(ClientInfo As BusinessEntities.ClientInfo, ByRef Settings As List(Of RegisteredAccountSettingsRecord)) As Contracts.CallResponse Implements IService_6_0.GetRegisteredAccountsSettings
        ' The worker receives the caller's settings list, and its own list replaces it after
        ' Execute.
        Using service = New PGetRegisteredAccountsSettings(ClientInfo, Settings)
            service.Execute()
            Settings = service.Settings
            Return service.CallResponse
        End Using
    End Function

    Public Function GetShieldBusinessAmountsRanges(ClientInfo As BusinessEntities.ClientInfo, ByRef ShieldBusinessAmountsRanges As ShieldBusinessAmountsRanges) As Contracts.CallResponse Implements IService_6_0.GetShieldBusinessAmountsRanges
        ' The worker's ranges object replaces the caller's, and its CallResponse is returned.
        Using service = New PGetShieldBusinessAmountsRanges(ClientInfo)
            service.Execute()
            ShieldBusinessAmountsRanges = service.ShieldBusinessAmountsRanges
            Return service.CallResponse
        End Using
    End Function

    Public Function GetAccountsShieldServices(ClientInfo As BusinessEntities.ClientInfo, ByRef AccountsShieldServices As List(Of AccountShieldServices)) As Contracts.CallResponse Implements IService_6_0.GetAccountsShieldServices
        ' The worker receives the caller's list, and its own list replaces it after Execute.
        Using service = New PGetAccountsShieldServices(ClientInfo, AccountsShieldServices)
            service.Execute()
            AccountsShieldServices = service.AccountsShieldServices
            Return service.CallResponse
        End Using
    End Function

    Public Function GetCurrenciesRates(ClientInfo As BusinessEntities.ClientInfo, UpdateDate As Date, ByRef CurrenciesRates As List(Of CurrencyRate)) As Contracts.CallResponse Implements IService_6_0.GetCurrenciesRates
        ' UpdateDate goes to the worker. The returned rates are copied into a new list, as in
        ' GetRegisteredAccountsInformation.
        Using service = New PGetCurrenciesRates(ClientInfo, UpdateDate, CurrenciesRates)
            service.Execute()
            CurrenciesRates = New List(Of CurrencyRate)
            CurrenciesRates.AddRange(service.CurrenciesRates)
            Return service.CallResponse
        End Using
    End Function

    Public Function GetCompaniesProductTypes(ClientInfo As BusinessEntities.ClientInfo, ByRef CompaniesProducts As List(Of BusinessEntities.CompanyProductType)) As Contracts.CallResponse Implements IService_6_0.GetCompaniesProductTypes
        ' The worker's product list is copied into a new list for the caller.
        Using service = New PGetCompaniesProductTypes(ClientInfo)
            service.Execute()
            CompaniesProducts = New List(Of BusinessEntities.CompanyProductType)
            CompaniesProducts.AddRange(service.CompaniesProducts)
            Return service.CallResponse
        End Using
    End Function

    Public Function GetAutoManifestingAfterPrintingCustomerSetting(ClientInfo As BusinessEntities.ClientInfo, ByRef Value As Boolean) As Contracts.CallResponse Implements IService_6_0.GetAutoManifestingAfterPrintingCustomerSetting
        ' The worker's Boolean result replaces the caller's Value.
        Using service = New PGetAutoManifestingAfterPrintingCustomerSetting(ClientInfo)
            service.Execute()
            Value = service.Value
            Return service.CallResponse
        End Using
    End Function

    Public Function GetCitiesVariationsCount(ClientInfo As BusinessEntities.ClientInfo) As Contracts.CallResponse Implements IService_6_0.GetCitiesVariationsCount
        ' Has no ByRef output, so whatever the worker reports reaches the client only through the
        ' CallResponse.
        Using service = New PGetCitiesVariationsCount(ClientInfo)
            service.Execute()
            Return service.CallResponse
        End Using
    End Function

    Public Function GetCitiesVariations(ClientInfo As BusinessEntities.ClientInfo, Skip As Integer, Take As Integer, ByRef CitiesVariations As List(Of CityVariation)) As Contracts.CallResponse Implements IService_6_0.GetCitiesVariations
        ' Skip and Take go to the worker unchanged, and the returned variations are copied into a
        ' new list.
        Using service = New PGetCitiesVariations(ClientInfo, Skip, Take)
            service.Execute()
            CitiesVariations = New List(Of CityVariation)
            CitiesVariations.AddRange(service.CitiesVariations)
            Return service.CallResponse
        End Using
    End Function

    Public Function GetCountriesCodes(ClientInfo As BusinessEntities.ClientInfo, ByRef CountriesCodes As List(Of CountryCodeRecord)) As Contracts.CallResponse Implements IService_6_0.GetCountriesCodes
        ' The worker's country code list replaces the caller's, and its CallResponse is returned.
        Using service = New PGetCountriesCodes(ClientInfo)
            service.Execute()
            CountriesCodes = service.CountriesCodes

            Return service.CallResponse
        End Using
    End Function

    Public Function GetOriginAllowedCodCurrencies(ClientInfo As BusinessEntities.ClientInfo, Entity As String) As Contracts.CallResponse Implements IService_6_0.GetOriginAllowedCodCurrencies
        ' The origin and destination variants share PGetAllowedCodCurrencies and differ only in
        ' the setting key. The only output is the CallResponse.
        Using service = New PGetAllowedCodCurrencies(ClientInfo, Entity, SystemSettings.OriginAllowedCODCurrencies)
            service.Execute()
            Return service.CallResponse
        End Using
    End Function

    Public Function GetDestinationAllowedCodCurrencies(ClientInfo As BusinessEntities.ClientInfo, Entity As String) As Contracts.CallResponse Implements IService_6_0.GetDestinationAllowedCodCurrencies
        Using service = New PGetAllowedCodCurrencies(ClientInfo, Entity, SystemSettings.DestinationAllowedCODCurrencies)
            service.Execute()
            Return service.CallResponse
        End Using
    End Function

    Public Function GetMaxStockRangeCustomerSetting(ClientInfo As BusinessEntities.ClientInfo, ByRef Value As Integer) As Contracts.CallResponse Implements IService_6_0.GetMaxStockRangeCustomerSetting
        ' Value goes in as the worker's starting value and is overwritten with its result.
        Using service = New PGetMaxStockRangeCustomerSetting(ClientInfo, Value)
            service.Execute()
            Value = service.Value
            Return service.CallResponse
        End Using
    End Function

    Public Function GetShowHideReceiverPhonesCustomerSetting(ClientInfo As BusinessEntities.ClientInfo, ByRef Value As Boolean) As Contracts.CallResponse Implements IService_6_0.GetShowHideReceiverPhonesCustomerSetting
        Using service = New PGetShowHideReceiverPhonesCustomerSetting(ClientInfo)
            service.Execute()
            Value = service.Value
            Return service.CallResponse
        End Using
    End Function

    Public Function GetNonServiceableCities(ClientInfo As BusinessEntities.ClientInfo, CountryCodeList As List(Of String), ByRef InvalidCitiesCollection As List(Of CollectionsInvalidCitiesRecord)) As Contracts.CallResponse Implements IService_6_0.GetNonServiceableCities
        ' The country code list goes to the worker, and its invalid-cities list replaces the
        ' caller's.
        Using service = New PGetNonServiceableCities(ClientInfo, CountryCodeList)
            service.Execute()
            InvalidCitiesCollection = service.InvalidCitiesCollection
            Return service.CallResponse
        End Using
    End Function

    Public Function GetCODLimitSettings(ClientInfo As BusinessEntities.ClientInfo, ByRef Accounts As List(Of BusinessEntities.RegisteredAccountRecord)) As Contracts.CallResponse Implements IService_6_0.GetCODLimitSettings
        ' The worker receives the caller's accounts, and its own list replaces them after Execute.
        Using service = New PGetCODLimitSettings(ClientInfo, Accounts)
            service.Execute()
            Accounts = service.Accounts
            Return service.CallResponse
        End Using
    End Function

    Public Function GetLimitationOfLiabilityValue(ClientInfo As BusinessEntities.ClientInfo, Entity As String, ProductGroup As String, ByRef Value As String) As Contracts.CallResponse Implements IService_6_0.GetLimitationOfLiabilityValue
        Dim SID As Integer = 0
        ' ProductGroup is matched without regard to case: "dom" or "DOM" selects 407, "exp"
        ' selects 406, and any other group passes 0 to the worker. A Nothing ProductGroup throws
        ' from ToUpper before any worker is made, and that exception reaches the caller.
        Select Case ProductGroup.ToUpper
            Case "DOM"
                SID = 407
            Case "EXP"
                SID = 406
        End Select
        Using service = New PGetLimitationOfLiabilitySettings(ClientInfo, Entity, SID)
            service.Execute()
            ' The setting arrives in the response's AdditionalData and is also copied into Value.
            Value = service.CallResponse.AdditionalData
            Return service.CallResponse
        End Using
    End Function

    Public Function GetEORICountries(ClientInfo As BusinessEntities.ClientInfo, Optional Country As String = "", Optional Entity As String = "") As Contracts.CallResponse Implements IService_6_0.GetEORICountries
        ' GetEORICountries and GetEORIValidationSetting both use PGetAlertingSystemSettings and
        ' differ only in the setting key. Country and Entity default to empty strings when
        ' omitted.
        Using service = New PGetAlertingSystemSettings(ClientInfo, SystemSettings.EORICountriesList,
                                                       Country, Entity)
            service.Execute()
            Return service.CallResponse
        End Using
    End Function

    Public Function GetEORIValidationSetting(ClientInfo As BusinessEntities.ClientInfo, Optional Country As String = "", Optional Entity As String = "") As Contracts.CallResponse Implements IService_6_0.GetEORIValidationSetting
        Using service = New PGetAlertingSystemSettings(ClientInfo, SystemSettings.EORIValidation,
                                                       Country, Entity)
            service.Execute()
            Return service.CallResponse
        End Using
    End Function

    Public Function GetCountriesShortCodeStatus(ClientInfo As BusinessEntities.ClientInfo, ByRef Countries As List(Of DataEntities.CountryRecord)) As Contracts.CallResponse Implements IService_6_0.GetCountriesShortCodeStatus
        ' The worker's country list replaces the caller's, and its CallResponse is returned.
        Using service = New PGetCountriesShortCodeStatus(ClientInfo)
            service.Execute()
            Countries = service.Countries
            Return service.CallResponse
        End Using
    End Function


#End Region

#Region " Overriden Methods "
    Protected Overrides Sub Process()

    End Sub

    Protected Overrides Sub Validate()

    End Sub
#End Region

End Class
