Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Contract
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.Core
Imports System.Reflection
Imports System.Xml
Imports System.ServiceModel
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports CallResponse = Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse


''' <summary>
''' Implements IService_5_0 operations. Each operation opens a CoreClient only for the length of its
''' own work. Most operations first record the call through LogClientInfo. Those that check
''' Helpers.ValidateVersion turn a failed check into an exception that their own Catch handles.
''' Results go back through a CallResponse and ByRef parameters, and handled failures become Result
''' False rather than faults.
''' </summary>
Public Class Service_5_0
    Implements IService_5_0

    ''' <summary>
    ''' The back offices this service reaches through the parameterless CoreClient are found under
    ''' their contracts' names in web.config; the log goes where servicelog.xml in the site folder says.
    ''' </summary>
    Shared Sub New()
        ' A shared constructor runs once, before the first instance or shared member is used, so
        ' logging and client endpoints are set up before any operation runs. The log path is built
        ' by plain concatenation, so it depends on BaseDirectory ending with its separator.
        Core.CoreLogger.Configure(AppDomain.CurrentDomain.BaseDirectory & "servicelog.xml")
        ' Each closed generic CoreClient(Of T) keeps its own shared Configuration. Every contract
        ' opened below through the parameterless constructor therefore needs its own assignment
        ' here; one per contract is made for the client, product and content services.
        Core.CoreClient(Of IClientService).Configuration = New Core.CoreClientConfig(Core.CoreClientConfig.ImplementationOptions.Endpoint)
        Core.CoreClient(Of IProductService).Configuration = New Core.CoreClientConfig(Core.CoreClientConfig.ImplementationOptions.Endpoint)
        Core.CoreClient(Of Elsazo.Content.Contracts.IContentService).Configuration = New Core.CoreClientConfig(Core.CoreClientConfig.ImplementationOptions.Endpoint)
    End Sub

    ''' <summary>
    ''' Sends the caller's account number and PIN to the back office, then copies the customer
    ''' settings it returns into the ByRef AddAccountRecord. On input, only CountryCode is read from
    ''' that record. On success Result is True. A customer who fails validation gets a description
    ''' with Result left as constructed. An exception or a failed version check gives Result False
    ''' with the exception message.
    ''' </summary>
    Public Function AddAccount(ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String, AccountPin As String, Entity As String, ByRef AddAccountRecord As AddAccountRecord) As CallResponse Implements IService_5_0.AddAccount
        Using oClient As New Core.CoreClient(Of IClientService)
            Dim oResponse As New CallResponse
            ' oDetails holds the name of the step about to run, so the Catch can log "while
            ' <step>" and show how far the call got before it failed.
            Dim oDetails As String = String.Empty
            Try
                oDetails = "create add acc record"
                ' This is the object handed to the back-office AddAccount call. The settings
                ' copied back afterwards are read from it as that call leaves it, not from the
                ' caller's record.
                Dim oAddAccount As New AlbeRel.PackCentral.BusinessEntities.AddAccountRecord
                oDetails = "validate version"
                ' When the version check fails, the Throw in the Else branch is caught by this
                ' method's own Catch. The caller then gets Result False with "You need to check
                ' for upgrades", and no activity is logged.
                If Helpers.ValidateVersion(ClientInfo) Then
                    oDetails = "log client info"
                    LogClientInfo(ClientInfo, Activity.AddAccount)
                    oDetails = "vaidate cts customer"
                    ' Only the RegistrationGuid decides whether the customer is accepted. The
                    ' account itself is added only when this returns True.
                    If oClient.Instance.ValidateClickToShipCustomer(ClientInfo.RegistrationGuid) Then
                        oDetails = "assign country"
                        oAddAccount.CountryCode = AddAccountRecord.CountryCode
                        oDetails = "add account"
                        oClient.Instance.AddAccount(ClientInfo.RegistrationGuid, AccountNumber, AccountPin, ClientInfo.Entity, oAddAccount)

                        oDetails = "assign customer settings values"
                        ' Seven settings are copied back one by one, so a new setting on the
                        ' back-office record must be added here to reach the client. CountryCode
                        ' keeps the value the caller sent.
                        AddAccountRecord.DOM_ARCC = oAddAccount.DOM_ARCC
                        AddAccountRecord.DOM_ASCC = oAddAccount.DOM_ASCC
                        AddAccountRecord.DOM_ThrdParty = oAddAccount.DOM_ThrdParty
                        AddAccountRecord.Entity = oAddAccount.Entity
                        AddAccountRecord.EXP_ARCC = oAddAccount.EXP_ARCC
                        AddAccountRecord.EXP_ASCC = oAddAccount.EXP_ASCC
                        AddAccountRecord.EXP_ThrdParty = oAddAccount.EXP_ThrdParty
                        oResponse.Result = True
                    Else
                        oResponse.Description = "Customer could not be validated"
                    End If
                    Return oResponse
                Else
                    Throw New Exception("You need to check for upgrades")
                End If
            Catch ex As Exception
                ' The full exception text and the step name go to the log, while only ex.Message
                ' goes back to the caller in Description.
                Helpers.LogExceptions("Add Account", ex.ToString & " while " & oDetails, 5)
                oResponse.Result = False
                oResponse.Description = ex.Message
                Return oResponse
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Has no Try, so an exception from the back-office cancel surfaces to the WCF caller as a
    ''' fault. LogClientInfo runs first and handles its own errors, so a logging failure cannot stop
    ''' the cancel.
    ''' </summary>
    Public Sub CancelPickup(ClientInfo As BusinessEntities.ClientInfo, PickupRecord As DataEntities.PickupRecord) Implements IService_5_0.CancelPickup
        Using oClient As New Core.CoreClient(Of AlbeRel.PackCentral.Contracts.IClientService)
            LogClientInfo(ClientInfo, Activity.CancelPickup)
            oClient.Instance.CancelPickup(ClientInfo.RegistrationGuid, PickupRecord.CollectionGUID, ClientInfo.Entity)
        End Using
    End Sub

    ''' <summary>
    ''' Opens a separate client for each lookup, so CheckForUpdates makes one back-office connection
    ''' per catalogued component. The record returned by GetComponentRecord is passed straight
    ''' through; CheckForUpdates reads Nothing as "no such component".
    ''' </summary>
    Private Function GetComponent(ClientInfo As BusinessEntities.ClientInfo, ComponentType As Integer) As AlbeRel.PackCentral.Contracts.PackClientComponentRecord
        Using oClient As New Core.CoreClient(Of AlbeRel.PackCentral.Contracts.IClientService)
            Dim oRecord As New AlbeRel.PackCentral.Contracts.PackClientComponentRecord
            Return oClient.Instance.GetComponentRecord(ClientInfo.RegistrationGuid, ClientInfo.Entity, ComponentType)
        End Using
    End Function

    ''' <summary>
    ''' Merges the server's component records into the caller's ByRef list, matching by
    ''' ComponentType. Entries already present have their version, GUID and hash updated in place.
    ''' Components the caller lacks are appended with CurrentVersion 0. Components for which the
    ''' server returns Nothing are neither added nor changed. The list must not be Nothing once any
    ''' component is found; otherwise the inner loop throws and the Catch returns False.
    ''' </summary>
    Public Function CheckForUpdates(ClientInfo As BusinessEntities.ClientInfo, ByRef UpgradeTaskRecords As System.Collections.Generic.List(Of DataEntities.UpgradeTaskRecord)) As CallResponse Implements IService_5_0.CheckForUpdates
        Try
            Dim oComponents As New List(Of UpgradeTaskRecord)
            LogClientInfo(ClientInfo, Activity.CheckForUpgrades)
            ' The fixed catalogue of component types checked on every call, paired with display
            ' names. New components appended to the caller's list follow this order, not the
            ' numeric order of their types.
            oComponents.Add(New UpgradeTaskRecord With {.ComponentType = 1, .ComponentName = "Main Application"})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentType = 10, .ComponentName = "Reports Module"})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "Addressbook Data", .ComponentType = 2})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "Local Data", .ComponentType = 4})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "Global Data", .ComponentType = 3})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "Region A Data", .ComponentType = 5})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "Region B Data", .ComponentType = 6})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "Region C Data", .ComponentType = 7})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "Region D Data", .ComponentType = 8})
            oComponents.Add(New UpgradeTaskRecord With {.ComponentName = "UpgradeManager", .ComponentType = 11})

            ' One GetComponent call per catalogue entry, each on its own connection, so the
            ' catalogue entries are looked up one after another.
            For Each oItem In oComponents
                Dim oComponentType As Integer = oItem.ComponentType
                Dim oComponentName As String = oItem.ComponentName
                Dim oRecordExists As Boolean = False
                Dim oComponentRec As New AlbeRel.PackCentral.Contracts.PackClientComponentRecord
                oComponentRec = GetComponent(ClientInfo, oComponentType)
                If oComponentRec IsNot Nothing Then
                    ' Reset for each component, so a match found for one type cannot stop a later
                    ' type from being appended.
                    oRecordExists = False
                    ' Every caller entry with this ComponentType is updated, so duplicates sent by
                    ' the client all receive the same server values.
                    For Each oUpdateItem In UpgradeTaskRecords
                        If oUpdateItem.ComponentType = oComponentType Then
                            oRecordExists = True
                            oUpdateItem.AvailableVersion = oComponentRec.Version
                            oUpdateItem.ComponentGuid = oComponentRec.GUID
                            oUpdateItem.AvailableVersion = oComponentRec.Version
                            oUpdateItem.FileHash = oComponentRec.FileHash
                        End If
                    Next
                    ' Example: the caller sends one entry of type 1, and the server has records
                    ' for types 1 and 10. The type 1 entry is updated in place, and a new "Reports
                    ' Module" entry of type 10 is appended with CurrentVersion 0.
                    If Not oRecordExists Then
                        Dim oCmp As New UpgradeTaskRecord
                        oCmp.AvailableVersion = oComponentRec.Version
                        oCmp.ComponentGuid = oComponentRec.GUID
                        oCmp.ComponentName = oComponentName
                        oCmp.ComponentType = oComponentType
                        oCmp.CurrentVersion = 0
                        oCmp.FileHash = oComponentRec.FileHash
                        UpgradeTaskRecords.Add(oCmp)
                    End If
                End If
            Next
            ' Returns True even when no component record was found and the list is unchanged.
            Return New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse(True)
        Catch ex As Exception
            ' Any exception stops the loop part-way. Entries already updated or appended before
            ' the failure stay in the list, and Result is False.
            Helpers.LogExceptions("checkforupgrades", ex.ToString, 5)
            Return New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse(False)
        End Try
    End Function

    ''' <summary>
    ''' Reserves WaybillCount waybill numbers for the product named in the caller's
    ''' WaybillRangeRecord. The back office answers with a string whose last character is dropped;
    ''' the rest is the first number of the range. Example: "1234567" with a count of 5 gives
    ''' FromWaybill and CurrentWaybill 123456 and ToWaybill 123461.
    ''' </summary>
    Public Function GetWaybillRange(ClientInfo As BusinessEntities.ClientInfo, WaybillCount As System.Int16, ByRef WaybillRangeRecord As DataEntities.WaybillRangeRecord) As CallResponse Implements IService_5_0.GetWaybillRange
        Dim oResponse As New CallResponse
        ' Not initialised, so a failure before the first step label is logged with an empty step,
        ' because & treats Nothing as an empty string.
        Dim oDetails As String
        Try
            If Helpers.ValidateVersion(ClientInfo) Then
                LogClientInfo(ClientInfo, Activity.GetWaybillRange)
                Using oClient As New Core.CoreClient(Of AlbeRel.PackCentral.Contracts.IClientService)
                    oDetails = "call getwaybillrange"
                    Dim oWaybillRange = oClient.Instance.GetWaybillRange(ClientInfo.RegistrationGuid, ClientInfo.Entity, WaybillRangeRecord.Product, 0, WaybillCount)
                    oDetails = "Filling ranges"
                    ' Replaces the step label with the raw back-office value, so a failed
                    ' conversion below is logged together with the string that caused it.
                    oDetails = "From waybill:" & oWaybillRange
                    ' An empty or one-character answer leaves nothing to convert, and a Nothing
                    ' answer makes Left throw. Either way the error lands in the Catch with Result
                    ' False.
                    WaybillRangeRecord.FromWaybill = CLng(Left(oWaybillRange, Len(oWaybillRange) - 1))
                    ' The + between the trimmed string and the Int16 count is numeric addition
                    ' under late conversion, not concatenation, so ToWaybill is the first number
                    ' plus the count.
                    WaybillRangeRecord.ToWaybill = CLng(Left(oWaybillRange, Len(oWaybillRange) - 1) + WaybillCount)
                    WaybillRangeRecord.CurrentWaybill = CLng(Left(oWaybillRange, Len(oWaybillRange) - 1))
                    ' The server's local time marks when the range was handed out.
                    WaybillRangeRecord.Ts = DateTime.Now
                End Using
                oResponse.Result = True
                oResponse.Description = "Waybill Range Found"
            Else
                Throw New Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            Helpers.LogExceptions("GetWaybillRange", ex.ToString & " while " & oDetails, 5)
            oResponse.Description = ex.Message
            oResponse.Result = False
        End Try
        Return oResponse
    End Function

    ''' <summary>
    ''' Returns True for any country code, including Nothing.
    ''' </summary>
    Private Function IsDispatchCountry(CountyCode As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Converts the client's waybills and pickup into back-office records and sends them together
    ''' in one call. The back office's Result and AdditionalData are copied back, but its
    ''' Description is not. A failed version check or any exception leaves only Result False, with
    ''' no description.
    ''' </summary>
    Public Function LogPickupRequest(ClientInfo As BusinessEntities.ClientInfo, ByRef PickupRequestRecord As DataEntities.PickupRecord, WaybillRecords As System.Collections.Generic.List(Of DataEntities.WaybillRecord)) As CallResponse Implements IService_5_0.LogPickupRequest
        Dim oDocument As New BusinessEntities.ClientInfo
        Dim oResponse As New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Dim oSaveResponse As Core.CallResponse
        Dim oPickupRecord = New PackPickupRecord
        Dim oWaybills = New List(Of PackWaybillRecord)
        Dim oDetails As String = ""
        Try
            If Helpers.ValidateVersion(ClientInfo) Then
                LogClientInfo(ClientInfo, Activity.LogPickupRequest)

                oDetails = "Convert Waybills Records"
                ' Each converted waybill is stamped with the caller's application version and
                ' registration GUID. A Nothing waybill list throws here, and the Catch reports it.
                oWaybills = ConvertToCentralWaybillRecord(WaybillRecords, ClientInfo.ApplicationVersion, ClientInfo.RegistrationGuid)
                oDetails = "Convert Pickup Record"
                oPickupRecord = ConvertToCentralPickupRequest(PickupRequestRecord)
                oDetails = "creating packcentral"

                Using oClient As New Core.CoreClient(Of IClientService)
                    oDetails = "Call Log PickupRequest"
                    ' The back office's answer is read into oSaveResponse, a Core.CallResponse.
                    ' Only Result and AdditionalData cross over into the contract's CallResponse
                    ' type returned to the client.
                    oSaveResponse = oClient.Instance.LogPickupRequestClientInfo(ClientInfo.RegistrationGuid, ClientInfo.Entity, oPickupRecord, oWaybills)
                    oDetails = "Getting Results"
                    oResponse.Result = oSaveResponse.Result
                    oResponse.AdditionalData = oSaveResponse.AdditionalData
                End Using
                Return oResponse
            Else
                Throw New Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            Helpers.LogExceptions("Log Pickup Request", ex.ToString & " while " & oDetails, 5)
            oResponse.Result = False
            Return oResponse
        End Try

    End Function

    Public Sub SubmitCustomerCareRequest()

    End Sub

    ''' <summary>
    ''' Builds an access-request XML document from fixed values, with only EntityID and the current
    ''' time varying. It is not bound to the service contract.
    ''' </summary>
    Public Function CreateDocument(UserID As String, EntityID As Integer) As XmlDocument
        Dim oDocument As New XmlDocument
        Dim oRoot = oDocument.CreateElement("WelraNoDocument")
        Dim oProcessInstruction = oDocument.CreateProcessingInstruction("xml", "version='1.0' encoding='UTF-8'")

        Dim oNode As XmlNode = oRoot
        ' The node returned for AccessRequest becomes oNode from here on. Each "oNewNode = oNode"
        ' keeps it in place, so every later field is added under that same node, not nested one
        ' inside another.
        Dim oNewNode = Helpers.AddElement(oDocument, oNode, "AccessRequest")
        oRoot = oNode

        oNode = oNewNode
        ' DocumentType is always the waybill-create value, and EntityPIN and the references are
        ' written empty, whatever the caller sends.
        Helpers.AddElement(oDocument, oNode, "DocumentType", DocumentType.WaybillCreate)
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "EntityID", EntityID)
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "EntityPIN", "")
        oNewNode = oNode

        oNode = oNewNode
        ' The timestamp comes from the server's local clock, formatted by the ToBizTalkDateString
        ' extension.
        Helpers.AddElement(oDocument, oNode, "TimeStamp", Now.ToBizTalkDateString)
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "Reference1", "")
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "Reference2", "")
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "Reference3", "")
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "Reference4", "")
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "Reference5", "")
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "ReplyEmailAddress", "")
        oNewNode = oNode

        oNode = oNewNode
        Helpers.AddElement(oDocument, oNode, "NotifyOnSuccess", 1)
        oNewNode = oNode

        ' LoadXml replaces the whole document with the parsed string. oRoot.InnerXml holds the
        ' root's children without the root tag, so the element built under oRoot becomes the
        ' document element of the returned document.
        oDocument.LoadXml(oProcessInstruction.InnerXml & oRoot.InnerXml)
        Return oDocument
    End Function

    ''' <summary>
    ''' Hands the client's waybills to the back office as a manifest. Nothing is returned, so the
    ''' caller never learns of a failure; there is no version check. On failure the error is logged,
    ''' and the manifest and shipments are serialized as attachments to a failure e-mail. If sending
    ''' that e-mail also fails, the original exception is logged a second time.
    ''' </summary>
    Public Sub ManifestWaybills(ClientInfo As BusinessEntities.ClientInfo, ManifestRecord As DataEntities.ManifestRecord, WaybillRecords As System.Collections.Generic.List(Of DataEntities.WaybillRecord)) Implements IService_5_0.ManifestWaybills
        Dim oDetails As String = ""
        Dim oWaybillRecord As New List(Of PackWaybillRecord)
        Try
            LogClientInfo(ClientInfo, Activity.ManifestWaybills)

            oDetails = "Convert Shipments"
            ' Uses the same conversion as LogPickupRequest, so each manifested waybill carries the
            ' caller's application version and registration GUID.
            oWaybillRecord = ConvertToCentralWaybillRecord(WaybillRecords, ClientInfo.ApplicationVersion, ClientInfo.RegistrationGuid)
            oDetails = "call Alberel.packcentral Manifest Waybills"


            Using oClient As New Core.CoreClient(Of IClientService)
                oClient.Instance.ManifestWaybills(ClientInfo.Entity, oWaybillRecord, Nothing, Nothing)
            End Using
        Catch ex As Exception
            Helpers.LogExceptions("Manifest Waybills", ex.ToString & " while " & oDetails, 5)
            Try
                Dim oAttachments As New Dictionary(Of String, Byte())
                ' Both attachments are XML from WCFHelper.Serialize, encoded with the system's
                ' default code page. Characters it cannot represent are replaced in the attached
                ' bytes.
                oAttachments.Add("Manfiest.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(Of ManifestRecord)(ManifestRecord)))
                oAttachments.Add("Shipments.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(Of List(Of WaybillRecord))(WaybillRecords)))
                ' Passes two strings: a fixed title, and a text naming the step that failed and
                ' the exception message. ManifestRecord itself is used only for this attachment;
                ' it is not sent to the back office.
                Helpers.SendEmail({"ClickToShip WS 5.0 Shipments Failure", "Shipments failed to be manifested while " & oDetails & ", due to:" & vbNewLine & ex.Message}, oAttachments)
            Catch ex2 As Exception
                Helpers.LogExceptions("Manifest Waybills", ex.ToString & " while " & oDetails, 5)
            End Try
        End Try
    End Sub


    ''' <summary>
    ''' Identical to ManifestWaybills except that the caller's commercial invoices, keyed by name,
    ''' are forwarded to the back office. It logs under the same Activity value. The failure e-mail
    ''' attaches the manifest and shipments but not the invoices.
    ''' </summary>
    Public Sub ManifestWaybillsWithCommercialInvoices(ClientInfo As BusinessEntities.ClientInfo, ManifestRecord As DataEntities.ManifestRecord, WaybillRecords As System.Collections.Generic.List(Of DataEntities.WaybillRecord), CommercialInvoices As System.Collections.Generic.Dictionary(Of System.String, System.Byte())) Implements IService_5_0.ManifestWaybillsWithCommercialInvoices
        Dim oDetails As String = ""
        Dim oWaybillRecord As New List(Of PackWaybillRecord)
        Try
            LogClientInfo(ClientInfo, Activity.ManifestWaybills)

            oDetails = "Convert Shipments"
            oWaybillRecord = ConvertToCentralWaybillRecord(WaybillRecords, ClientInfo.ApplicationVersion, ClientInfo.RegistrationGuid)
            oDetails = "call Alberel.packcentral Manifest Waybills"


            Using oClient As New Core.CoreClient(Of IClientService)
                oClient.Instance.ManifestWaybills(ClientInfo.Entity, oWaybillRecord, CommercialInvoices, Nothing)
            End Using
        Catch ex As Exception
            Helpers.LogExceptions("Manifest Waybills", ex.ToString & " while " & oDetails, 5)
            Try
                Dim oAttachments As New Dictionary(Of String, Byte())
                oAttachments.Add("Manfiest.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(Of ManifestRecord)(ManifestRecord)))
                oAttachments.Add("Shipments.xml", System.Text.Encoding.Default.GetBytes(WCFHelper.Serialize(Of List(Of WaybillRecord))(WaybillRecords)))
                Helpers.SendEmail({"ClickToShip WS 5.0 Shipments Failure", "Shipments failed to be manifested while " & oDetails & ", due to:" & vbNewLine & ex.Message}, oAttachments)
            Catch ex2 As Exception
                Helpers.LogExceptions("Manifest Waybills", ex.ToString & " while " & oDetails, 5)
            End Try
        End Try
    End Sub


    ''' <summary>
    ''' The &lt;&gt; on Object operands is a late-bound comparison in which Nothing counts as equal
    ''' to an empty string. A Nothing or empty input therefore returns String.Empty, and any other
    ''' value is converted to String.
    ''' </summary>
    Private Function Null2EmptyString(Value As Object) As String
        Dim oValue As String = String.Empty
        If Value <> Nothing Then
            oValue = Value
        End If
        Return oValue
    End Function

    ''' <summary>
    ''' Registers a customer from an account number, PIN and country. On success the new GUID is
    ''' written into the caller's ByRef ClientInfo; on refusal the back office's failure reason
    ''' becomes Description. There is no version check. The activity log is written before
    ''' registration, so it carries whatever RegistrationGuid the client sent in.
    ''' </summary>
    Public Function RegisterCustomer(ByRef ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String, PINNumber As String, CountryCode As String, ByRef Entity As String) As CallResponse Implements IService_5_0.RegisterCustomer
        Dim oFailureReason As String = ""
        Dim oClientInfo As New BusinessEntities.ClientInfo
        Dim oIsSucceeded As Boolean
        Dim oResponse As New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Dim retVal As Guid

        Try
            LogClientInfo(ClientInfo, Activity.RegisterCustomer)

            Using oClient As New Core.CoreClient(Of IClientService)
                ' oFailureReason and oIsSucceeded are read after this call, so their values come
                ' from the back office. The returned Guid is used only when oIsSucceeded is True.
                retVal = oClient.Instance.RegisterCustomer(AccountNumber, PINNumber, CountryCode, Entity, oFailureReason, oIsSucceeded)
                If oIsSucceeded Then
                    ClientInfo.RegistrationGuid = retVal
                    oResponse.Result = True
                Else
                    oResponse.Result = False
                    oResponse.Description = oFailureReason
                End If
            End Using
            Return oResponse
        Catch ex As Exception
            Helpers.LogExceptions("Register Customer", ex.ToString, 5)
            oResponse.Result = False
            oResponse.Description = ex.Message
            Return oResponse
        End Try
    End Function

    ''' <summary>
    ''' Failures are logged and swallowed, so the caller cannot tell whether the account was
    ''' removed.
    ''' </summary>
    Public Sub RemoveAccount(ClientInfo As BusinessEntities.ClientInfo, AccountNumber As String) Implements IService_5_0.RemoveAccount
        Using oClient As New Core.CoreClient(Of IClientService)
            Try
                LogClientInfo(ClientInfo, Activity.RemoveAccount)
                oClient.Instance.RemoveAccount(ClientInfo.RegistrationGuid, AccountNumber, ClientInfo.Entity)
            Catch ex As Exception
                Helpers.LogExceptions("Remove Account", ex.ToString, 5)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Looks up tracking through a late-bound COM object created by ProgID and flattens the
    ''' resulting XML into one TrackResponseRecord per update. Each record carries its shipment's
    ''' pieces, pickup date, waybill number and first reference. Example: a result with two
    ''' HAWBDetails, the first holding three HAWBUpdate nodes and the second none, yields three
    ''' records, and the second shipment does not appear at all.
    ''' </summary>
    Public Function TrackWaybill(ClientInfo As BusinessEntities.ClientInfo, TrackRequestRecord As BusinessEntities.TrackRequestRecord, ByRef TrackResponseRecords As System.Collections.Generic.List(Of BusinessEntities.TrackResponseRecord)) As CallResponse Implements IService_5_0.TrackWaybill
        Dim oResults As New List(Of TrackResponseRecord)
        ' Opened outside a Using, so the Finally below is what disposes it. That block also runs
        ' on the Return in the success path.
        Dim oClient As New Core.CoreClient(Of IClientService)
        Dim oAlbeRel As Object = Nothing
        Dim oResultsXML As String = ""
        Dim oAccountNumber As String
        Dim oEntityCode = ClientInfo.Entity
        Dim oRequestType As Integer = 0
        Dim oResult As New CallResponse
        Dim oDiagnosticInfo As String = ""
        Dim oEntity As DbModels.SysData.SysCompany = Nothing
        Try
            If Helpers.ValidateVersion(ClientInfo) Then
                LogClientInfo(ClientInfo, Activity.TrackWaybill)
                oDiagnosticInfo = "Get account number"
                ' The account number is fetched for every request type but is passed to the
                ' tracking call only for date-range searches.
                oAccountNumber = oClient.Instance.GetByGuidAccountNumber(ClientInfo.RegistrationGuid)
                oDiagnosticInfo = "Get Entity Record"

                Using SysData As New DAL
                    ' The entity record supplies the country code for date-range searches. If
                    ' GetEntity returns Nothing, that branch throws and the Catch reports it.
                    oEntity = SysData.GetEntity(ClientInfo.Entity)
                End Using


                ' CreateObject binds late, so GetTrackingSearchResultsXML is resolved at run time
                ' and a wrong argument list fails only when called. The COM reference is released
                ' in the Finally.
                oAlbeRel = CreateObject("AlbeRel.Main")
                oDiagnosticInfo = "Get Request Type"
                ' The Type is matched case-sensitively against three literal strings. Any other
                ' value leaves oResultsXML empty, LoadXml then throws on the empty string, and the
                ' caller gets Result False.
                Select Case TrackRequestRecord.Type
                    Case "Date Range"
                        oDiagnosticInfo = "GetTrackingSearchResultsXML daterange"
                        oRequestType = RequestTypes.DateRange
                        Dim sSplit() As String
                        ' Parameters must split on single spaces into at least four tokens. The
                        ' second and fourth are converted to DateTime using the current culture.
                        ' Fewer tokens, or tokens that are not dates, throw into the Catch.
                        sSplit = TrackRequestRecord.Parameters.Split(" "c)
                        Dim oDate1 As DateTime = sSplit(1)
                        Dim oDate2 As DateTime = sSplit(3)
                        oResultsXML = oAlbeRel.GetTrackingSearchResultsXML(oRequestType, oAccountNumber, oDate1, oDate2, oEntity.CountryCode)
                    Case "Reference"
                        oDiagnosticInfo = "GetTrackingSearchResultsXML reference"
                        oRequestType = RequestTypes.DateRange
                        oResultsXML = oAlbeRel.GetTrackingSearchResultsXML(oRequestType, TrackRequestRecord.Parameters)
                    Case "Waybill"
                        oDiagnosticInfo = "GetTrackingSearchResultsXML waybill"
                        oResultsXML = oAlbeRel.GetTrackingSearchResultsXML(oRequestType, TrackRequestRecord.Parameters)
                End Select

                Dim oTrackXML = New XmlDocument
                oDiagnosticInfo = "Load XML TRACKING INFO"
                oTrackXML.LoadXml(oResultsXML)
                Dim oHawbDetails As XmlNodeList

                ' "//HAWBDetails" selects shipments at any depth, while ".//HAWBUpdate" below
                ' selects only the updates nested inside the current shipment, so updates never
                ' mix across shipments.
                oHawbDetails = oTrackXML.SelectNodes("//HAWBDetails")

                Dim oHawbUpdates As XmlNodeList
                Dim oUpdate As XmlNode
                oDiagnosticInfo = "Loop on hawb details nodes"
                For Each oShipment As XmlNode In oHawbDetails
                    oHawbUpdates = oShipment.SelectNodes(".//HAWBUpdate")
                    Dim oPieces As Integer = XMLHelper.GetNodeNumberValue(oShipment.SelectSingleNode("Pieces"))
                    Dim oShipDate As String = XMLHelper.GetNodeTextValue(oShipment.SelectSingleNode("PickupDate"))
                    Dim oWaybillNo As String = XMLHelper.GetNodeTextValue(oShipment.SelectSingleNode("HAWBNumber"))
                    Dim oWaybillRefNo As String = XMLHelper.GetNodeTextValue(oShipment.SelectSingleNode("Reference1"))
                    oDiagnosticInfo = "Loop on updates nodes"
                    For Each oUpdate In oHawbUpdates
                        Dim oShipUpdate As New TrackResponseRecord
                        oShipUpdate.Pieces = oPieces
                        oShipUpdate.ShipDate = oShipDate
                        oShipUpdate.ShipmentStatus = XMLHelper.GetNodeTextValue(oUpdate.SelectSingleNode("TrackingCodeDescription"))
                        oShipUpdate.UpdateComment = XMLHelper.GetNodeTextValue(oUpdate.SelectSingleNode("Comments1"))
                        oShipUpdate.UpdateDateTime = XMLHelper.GetNodeTextValue(oUpdate.SelectSingleNode("ActionDate"))
                        oShipUpdate.UpdateLocation = XMLHelper.GetNodeTextValue(oUpdate.SelectSingleNode("UpdateLocationFormatted"))
                        oShipUpdate.WaybillNo = oWaybillNo
                        oShipUpdate.WaybillRef = oWaybillRefNo
                        oResults.Add(oShipUpdate)
                    Next
                Next


                ' The caller's list is replaced, not appended to, and only after every shipment
                ' has been read. A failure part-way leaves it unassigned by this method.
                TrackResponseRecords = oResults
                oResult.Result = True
                Return oResult
            Else
                Throw New Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            ' The diagnostic text names the last step reached, such as the loop over shipments or
            ' over updates.
            Helpers.LogExceptions("Track Waybills", ex.ToString & " while " & oDiagnosticInfo, 5)
            oResult.Result = False
            oResult.Description = ex.Message
            Return oResult
        Finally
            ' Runs on success, on failure and after either Return, so the client connection and
            ' the COM object are released once per call. The COM object is released only if
            ' CreateObject got as far as returning it.
            oClient.Dispose()
            If oAlbeRel IsNot Nothing Then
                Marshal.FinalReleaseComObject(oAlbeRel)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Delegates to PLogException within a Using. No activity log is written, and there is no Try,
    ''' so an error while recording the message reaches the caller as a fault.
    ''' </summary>
    Public Sub LogException(ClientInfo As BusinessEntities.ClientInfo, Message As String) Implements IService_5_0.LogException
        Using oObj As New PLogException(ClientInfo, Message, "Elsazo.ClientApps.ClickToShip")
            oObj.Execute()
        End Using
    End Sub

    Public Sub DeleteAddressBook(ClientInfo As BusinessEntities.ClientInfo) Implements IService_5_0.DeleteAddressBook

    End Sub

    ''' <summary>
    ''' Reads the five newest articles, by descending TS, from three fixed subcategories of the
    ''' content service and maps each to a NewsRecord with a link built from its GUID. Result is
    ''' True only when at least one article comes back. A Nothing article list throws in the loop
    ''' and is reported as Result False.
    ''' </summary>
    Public Function GetNews(ClientInfo As BusinessEntities.ClientInfo, ByRef NewsRecords As System.Collections.Generic.List(Of BusinessEntities.NewsRecord)) As CallResponse Implements IService_5_0.GetNews
        Dim oNewsRecords = New List(Of NewsRecord)
        Dim oNews = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Dim oArticles As List(Of Elsazo.Content.Contracts.Article) = Nothing
        Try
            LogClientInfo(ClientInfo, Activity.GetNews)
            Dim oSearchQuery = New Elsazo.Core.SearchQuery
            Dim oOrderBy = New List(Of OrderByOptions)
            oOrderBy.Add(New OrderByOptions("TS", OrderByOptions.Order.Descending))
            Dim oFilterBy = New List(Of FilterByOptions)
            Dim oTotalCount = 0
            Dim oSubCatgoryFilter = New List(Of Integer) From {654, 655, 656}
            ' Filters on SubCategory with the option value 9 and the three ids listed above. The
            ' query holds this one condition group and nothing else.
            oFilterBy.Add(New Elsazo.Core.FilterByOptions("SubCategory", 9, oSubCatgoryFilter))
            oSearchQuery.Conditions.Add(New SearchCondition With {.Criteria = oFilterBy})

            Using oClient As New Core.CoreClient(Of Elsazo.Content.Contracts.IContentService)
                oArticles = oClient.Instance.SearchArticles(oSearchQuery, oOrderBy, Nothing, 5, 0, oTotalCount)
            End Using
            For Each oItem In oArticles
                Dim oNewsItem As New NewsRecord
                oNewsItem.Body = oItem.Body
                oNewsItem.Title = oItem.Subject
                ' The link ends with the GUID's default string form, hyphenated with no braces.
                oNewsItem.Hyperlink = "http://www.example-courier.example/news/item.aspx?id=" & oItem.GUID.ToString
                oNewsRecords.Add(oNewsItem)
            Next
            NewsRecords = oNewsRecords
            ' An empty search still assigns an empty NewsRecords list but returns Result False, so
            ' callers must not treat False alone as an error.
            oNews.Result = oArticles.Count > 0
            Return oNews
        Catch ex As Exception
            ' Only ex.Message is logged here, not the stack trace that the other operations
            ' record.
            Helpers.LogExceptions("GetNews", ex.Message, 5)
            oNews.Result = False
            oNews.Description = ex.Message
            Return oNews
        End Try
    End Function

    ''' <summary>
    ''' Reports success without calling any back-office operation other than the activity log.
    ''' LogClientInfo swallows its own errors, so this returns True whenever the service itself can
    ''' be reached.
    ''' </summary>
    Public Function TestConnectivity(ClientInfo As BusinessEntities.ClientInfo, ByRef Result As Boolean) As CallResponse Implements IService_5_0.TestConnectivity
        Result = True
        LogClientInfo(ClientInfo, Activity.TestConnectivity)
        Return New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse(True)
    End Function

    ''' <summary>
    ''' Copies every rate field one-to-one onto the back-office record with the same names, except
    ''' OriginCountryCode, which maps from OriginCountry. A field added to either record must be
    ''' mapped here, and CalculateRate reads the priced fields back from the object this returns.
    ''' </summary>
    Private Function ConvertToPackRateCalculationEntity(CalculateRateRecords As RateCalculationRecord) As AlbeRel.PackCentral.BusinessEntities.PackRateCalculationRecord
        Dim oRateCalculationRecords = New AlbeRel.PackCentral.BusinessEntities.PackRateCalculationRecord
        oRateCalculationRecords.AccountNumber = CalculateRateRecords.AccountNumber
        oRateCalculationRecords.Amount = CalculateRateRecords.Amount
        oRateCalculationRecords.ChargeCode = CalculateRateRecords.ChargeCode
        oRateCalculationRecords.Currency = CalculateRateRecords.Currency
        oRateCalculationRecords.DestCity = CalculateRateRecords.DestCity
        oRateCalculationRecords.DestCountryCode = CalculateRateRecords.DestCountryCode
        oRateCalculationRecords.DestEntity = CalculateRateRecords.DestEntity
        oRateCalculationRecords.DestState = CalculateRateRecords.DestState
        oRateCalculationRecords.DestZipCode = CalculateRateRecords.DestZipCode
        oRateCalculationRecords.OriginCity = CalculateRateRecords.OriginCity
        oRateCalculationRecords.OriginCountry = CalculateRateRecords.OriginCountry
        oRateCalculationRecords.OriginEntity = CalculateRateRecords.OriginEntity
        oRateCalculationRecords.OriginState = CalculateRateRecords.OriginState
        oRateCalculationRecords.OriginZipCode = CalculateRateRecords.OriginZipCode
        oRateCalculationRecords.PickupDate = CalculateRateRecords.PickupDate
        oRateCalculationRecords.ProductGroup = CalculateRateRecords.ProductGroup
        oRateCalculationRecords.ProductType = CalculateRateRecords.ProductType
        oRateCalculationRecords.RegistrationEntity = CalculateRateRecords.RegistrationEntity
        oRateCalculationRecords.UsedAccountRate = CalculateRateRecords.UsedAccountRate
        oRateCalculationRecords.Weight = CalculateRateRecords.Weight
        oRateCalculationRecords.WeightUnit = CalculateRateRecords.WeightUnit
        Return oRateCalculationRecords
    End Function

    ''' <summary>
    ''' Produces one back-office waybill per client waybill, in the same order. A Nothing list
    ''' throws NullReferenceException. Several fields are renamed on the way, and others, such as
    ''' Cube, the second address lines and CreatedBy, are always sent empty or zero whatever the
    ''' client holds.
    ''' </summary>
    Private Function ConvertToCentralWaybillRecord(ClientWaybills As List(Of WaybillRecord), ApplicationVersion As Integer, RegistrationGuid As System.Guid) As List(Of PackWaybillRecord)
        Dim oWaybillRecord = New List(Of PackWaybillRecord)
        For Each oWaybill In ClientWaybills
            Dim oWaybillItem = New PackWaybillRecord
            ' Payment_method is compared as the string "3". Only then are the third-party entity
            ' and country taken from the account fields; the third-party account number below is
            ' copied in every case.
            If oWaybill.Payment_method = "3" Then
                oWaybillItem.Thrd_Entity = oWaybill.AccountEntity
                oWaybillItem.Thrd_Country = oWaybill.Account_CountryCode
            End If
            oWaybillItem.Thrd_Acct_No = oWaybill.ThirdParty_Acc_No
            oWaybillItem.Rcpt_Acct_No = oWaybill.Rcpt_Acct_No
            oWaybillItem.Chargeable_Weight = oWaybill.Chargeable_Weight
            oWaybillItem.COD_Currency = oWaybill.COD_Currency
            oWaybillItem.COD_Value = oWaybill.COD_Value
            oWaybillItem.Comments = oWaybill.Comments
            oWaybillItem.CreatedBy = ""
            oWaybillItem.Cube = 0
            oWaybillItem.CubeUnit = oWaybill.Volume_Unit
            oWaybillItem.Customs_Currency = oWaybill.Customs_Currency
            oWaybillItem.Customs_Value = oWaybill.Customs_Value
            oWaybillItem.Description_Of_Goods = oWaybill.Description_Of_Goods
            oWaybillItem.Dest_Entity = oWaybill.Dest_Code
            oWaybillItem.Dest_Location = ""
            oWaybillItem.Dimensions = ""
            oWaybillItem.ExeVersion = ApplicationVersion
            oWaybillItem.ForeignHAWBNumber = ""
            oWaybillItem.Goods_OriginCountry = ""
            oWaybillItem.Manifest_ID = oWaybill.Manifest_ID
            oWaybillItem.No_of_Pieces = oWaybill.No_of_Pieces
            oWaybillItem.Origin_Entity = oWaybill.Origin_Code
            oWaybillItem.Origin_Location = ""
            oWaybillItem.Payment_method = oWaybill.Payment_method
            oWaybillItem.Product_Group = oWaybill.Product_Group
            oWaybillItem.Product_Type = oWaybill.Product
            oWaybillItem.Rcpt_Addr1 = oWaybill.Rcpt_Addr1
            oWaybillItem.Rcpt_Addr2 = ""
            oWaybillItem.Rcpt_Addr3 = ""
            oWaybillItem.Rcpt_City = oWaybill.Rcpt_City
            oWaybillItem.Rcpt_Country = oWaybill.Rcpt_Country
            oWaybillItem.Rcpt_Email = oWaybill.Rcpt_Email
            oWaybillItem.Rcpt_Fax = oWaybill.Rcpt_Fax
            ' Phone2 on the client record becomes Mobile on the back-office record, for both the
            ' recipient and the shipper.
            oWaybillItem.Rcpt_Mobile = oWaybill.Rcpt_Phone2
            oWaybillItem.Rcpt_Name = oWaybill.Rcpt_Name
            oWaybillItem.Rcpt_Phone1 = oWaybill.Rcpt_Phone1
            oWaybillItem.Rcpt_Ref = oWaybill.Rcpt_Ref
            oWaybillItem.Rcpt_ContDept = oWaybill.Rcpt_Co_Dept
            oWaybillItem.Rcpt_Ref_No = ""
            oWaybillItem.Rcpt_Ref2 = ""
            oWaybillItem.Rcpt_State = ""
            oWaybillItem.Rcpt_Zip = oWaybill.Rcpt_Zip
            oWaybillItem.Services = oWaybill.Services
            oWaybillItem.Ship_Date = oWaybill.Ship_Date
            oWaybillItem.Shpr_Acct_No = oWaybill.Shpr_Acct_No
            oWaybillItem.Shpr_Addr1 = oWaybill.Shpr_Addr1
            oWaybillItem.Shpr_City = oWaybill.Shpr_City
            oWaybillItem.Shpr_ContDept = oWaybill.Shpr_Dept
            oWaybillItem.Shpr_Country = oWaybill.Shpr_Country
            oWaybillItem.Shpr_Email = oWaybill.Shpr_Email
            oWaybillItem.Shpr_Fax = oWaybill.Shpr_Fax
            oWaybillItem.Shpr_Mobile = oWaybill.Shpr_Phone2
            ' The shipper's company goes into Shpr_Name, while the client's Shpr_Name, the sending
            ' person, goes into Shpr_SentBy.
            oWaybillItem.Shpr_Name = oWaybill.Shpr_Company
            oWaybillItem.Shpr_Phone1 = oWaybill.Shpr_Phone1
            ' The client's single shipper reference fills both Shpr_Ref and Shpr_Ref_No.
            oWaybillItem.Shpr_Ref = oWaybill.Shpr_Ref_No
            oWaybillItem.Shpr_Ref_No = oWaybill.Shpr_Ref_No
            oWaybillItem.Shpr_Ref2 = ""
            oWaybillItem.Shpr_SentBy = oWaybill.Shpr_Name
            oWaybillItem.Shpr_State = oWaybill.Shpr_State
            oWaybillItem.Shpr_Zip = oWaybill.Shpr_Zip
            ' Every converted waybill is marked as coming from this source and stamped with the
            ' server's current time, read separately for each item.
            oWaybillItem.SourceID = AlbeRel.Core.Contracts.Source.ClickToShip
            oWaybillItem.TS = System.DateTime.Now
            oWaybillItem.Waybill_No = oWaybill.Waybill_No
            oWaybillItem.Waybill_PACKRegGUID = RegistrationGuid
            oWaybillItem.Waybill_Ref = oWaybill.Waybill_Ref
            oWaybillItem.Weight = oWaybill.Shpt_Weight
            oWaybillItem.Weight_Unit = oWaybill.Weight_Unit
            oWaybillItem.Notify_Other_Delivery = False
            oWaybillItem.Notify_Other_Email = ""
            oWaybillItem.Notify_Other_Shipper = False
            oWaybillItem.Notify_Receiver_Delivery = oWaybill.Notify_Receiver_Delivery
            oWaybillItem.Notify_Receiver_Shipping = oWaybill.Notify_Receiver_Shipping
            oWaybillItem.Notify_Shipper_Delivery = oWaybill.Notify_Shipper_Delivery
            oWaybillItem.Notify_Shipper_Shipping = oWaybill.Notify_Shipper_Shipping
            oWaybillItem.CollectionGUID = oWaybill.CollectionGUID
            ' Replaces the empty Dimensions set earlier in this block, so the client's value is
            ' what is sent.
            oWaybillItem.Dimensions = oWaybill.Dimensions
            oWaybillRecord.Add(oWaybillItem)
        Next
        Return oWaybillRecord
    End Function

    ''' <summary>
    ''' Maps a client pickup onto the back-office pickup record. Most fields keep their Pickup_
    ''' names, but ID, Collection_Reference, Vehicle_Type, acct_no and instructions are renamed. A
    ''' Nothing record throws NullReferenceException, which LogPickupRequest catches and reports as
    ''' Result False.
    ''' </summary>
    Private Function ConvertToCentralPickupRequest(ClientPickupRequests As PickupRecord) As Elsazo.AlbeRel.PackCentral.Contracts.PackPickupRecord
        Dim oPickupRecord = New Elsazo.AlbeRel.PackCentral.Contracts.PackPickupRecord
        oPickupRecord.Closure_Time = ClientPickupRequests.Closure_Time
        oPickupRecord.CollectionRef = ClientPickupRequests.Collection_Reference
        oPickupRecord.Pickup_Address1 = ClientPickupRequests.Pickup_Address1
        oPickupRecord.Pickup_Address2 = ClientPickupRequests.Pickup_Address2
        oPickupRecord.Pickup_Area = ClientPickupRequests.Pickup_Area
        oPickupRecord.Pickup_City = ClientPickupRequests.Pickup_City
        oPickupRecord.Pickup_Company = ClientPickupRequests.Pickup_Company
        oPickupRecord.Pickup_Contact = ClientPickupRequests.Pickup_Contact
        oPickupRecord.Pickup_Country = ClientPickupRequests.Pickup_Country
        oPickupRecord.Pickup_Date = ClientPickupRequests.Pickup_Date
        oPickupRecord.Pickup_ID = ClientPickupRequests.ID
        oPickupRecord.Pickup_Phone = ClientPickupRequests.Pickup_Phone
        oPickupRecord.Pickup_State = ClientPickupRequests.Pickup_State
        oPickupRecord.Pickup_Time = ClientPickupRequests.Pickup_Time


        oPickupRecord.Pickup_Vehicle = ClientPickupRequests.Vehicle_Type
        oPickupRecord.Pickup_Zip = ClientPickupRequests.Pickup_Zip
        oPickupRecord.Pickup_AccountNumber = ClientPickupRequests.acct_no
        oPickupRecord.Pickup_Mobile = ClientPickupRequests.Pickup_Mobile
        oPickupRecord.TS = ClientPickupRequests.Ts
        oPickupRecord.Comments = ClientPickupRequests.instructions
        Return oPickupRecord
    End Function

    Public Function IsAddressBookAvailable(ClientInfo As BusinessEntities.ClientInfo, ByRef AddressBookAvailable As Boolean, ByRef SavedAddressBookDate As System.Nullable(Of Date)) As CallResponse Implements IService_5_0.IsAddressBookAvailable

    End Function

    ''' <summary>
    ''' Wraps the zipped address-book bytes in a record tagged with the caller's registration and a
    ''' fresh GUID as its backup reference. That reference is not returned to the caller. Failures
    ''' are logged and swallowed.
    ''' </summary>
    Public Sub SendAddressBook(ClientInfo As BusinessEntities.ClientInfo, ZippedAddressBookDatabase() As Byte) Implements IService_5_0.SendAddressBook
        Try

            Using oClient As New Core.CoreClient(Of IClientService)
                Dim oAddressBook As New PackClientAddressBookRecord
                ' LogClientInfo opens its own second client while oClient is still open, so this
                ' call briefly holds two back-office connections.
                LogClientInfo(ClientInfo, Activity.SendAddressBook)
                oAddressBook.AddressBook = ZippedAddressBookDatabase
                oAddressBook.RegistrationGUID = ClientInfo.RegistrationGuid
                oAddressBook.BackupReference = Guid.NewGuid
                oClient.Instance.SendAddressBook(oAddressBook, ClientInfo.RegistrationGuid)
            End Using
        Catch ex As Exception
            Helpers.LogExceptions("SendAddressBook", ex.ToString, 5)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches a zipped address book by registration and restore reference. The ByRef byte array is
    ''' assigned only when the call succeeds, so after a failure it still holds what the caller
    ''' sent.
    ''' </summary>
    Public Function GetAddressBook(ClientInfo As BusinessEntities.ClientInfo, RestoreReference As System.Guid, ByRef ZippedAddressBookDatabase() As Byte) As CallResponse Implements IService_5_0.GetAddressBook
        Using oClient As New Core.CoreClient(Of IClientService)


            Dim oCallResponse As New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
            Try
                LogClientInfo(ClientInfo, Activity.GetAddressBook)
                ZippedAddressBookDatabase = oClient.Instance.GetAddressBook(ClientInfo.RegistrationGuid, RestoreReference)
                oCallResponse.Result = True
                Return oCallResponse
            Catch ex As Exception
                Helpers.LogExceptions("GetAddressBook", ex.ToString, 5)
                oCallResponse.Result = False
                oCallResponse.Description = ex.Message
                Return oCallResponse
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Sends one activity record with the client's version, entity, Windows version and
    ''' registration, stamped with server time. It is not bound to the service contract. Its errors
    ''' are logged and swallowed so that a logging failure cannot stop the operation that called it.
    ''' Callers pass members of the Activity enum as the Integer code.
    ''' </summary>
    Public Sub LogClientInfo(ClientInfo As BusinessEntities.ClientInfo, Activity As Integer)
        Try
            Using oClient As New Core.CoreClient(Of IClientService)
                Dim oLogRecord = New PackClientInfoLogRecord
                oLogRecord.Activity = Activity
                oLogRecord.AppVersion = ClientInfo.ApplicationVersion
                oLogRecord.Entity = ClientInfo.Entity
                oLogRecord.OSVersion = ClientInfo.OSWindowsVersion
                oLogRecord.RegGuid = ClientInfo.RegistrationGuid
                oLogRecord.TS = System.DateTime.Now
                oClient.Instance.LogClientInfo(oLogRecord)
            End Using
        Catch ex As Exception
            Helpers.LogExceptions("Log Client Info", ex.ToString, 5)
        End Try
    End Sub

    ''' <summary>
    ''' Prices a shipment by converting the caller's record and calling CalculateHAWBCharges.
    ''' Amount, Currency and UsedAccountRate are then read back from the converted object, so the
    ''' priced values come from that object as the call leaves it. No activity log entry is written
    ''' here. A failed version check or any exception gives Result False with the message.
    ''' </summary>
    Public Function CalculateRate(ClientInfo As BusinessEntities.ClientInfo, ByRef CalculateRateRecord As RateCalculationRecord) As CallResponse Implements IService_5_0.CalculateRate
        Dim oResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Try
            If Helpers.ValidateVersion(ClientInfo) Then
                Using oClient As New Core.CoreClient(Of IClientService)
                    Dim oPackRateCalculationRecords = New AlbeRel.PackCentral.BusinessEntities.PackRateCalculationRecord
                    oPackRateCalculationRecords = ConvertToPackRateCalculationEntity(CalculateRateRecord)
                    Dim oCallResponse = oClient.Instance.CalculateHAWBCharges(oPackRateCalculationRecords)
                    CalculateRateRecord.Amount = oPackRateCalculationRecords.Amount
                    CalculateRateRecord.Currency = oPackRateCalculationRecords.Currency
                    CalculateRateRecord.UsedAccountRate = oPackRateCalculationRecords.UsedAccountRate
                    ' Result and Description are copied from the back office, so a pricing refusal
                    ' reaches the client as that response; the three fields above are written back
                    ' in either case.
                    oResponse.Result = oCallResponse.Result
                    oResponse.Description = oCallResponse.Description
                    Return oResponse
                End Using
            Else
                Throw New Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            Helpers.LogExceptions("Calculate Charges", ex.ToString, 5)
            oResponse.Result = False
            oResponse.Description = ex.Message
            Return oResponse
        End Try
    End Function

    ''' <summary>
    ''' Any failure, including a Nothing ClientInfo, is discarded without logging, so the caller
    ''' cannot tell whether the address changed.
    ''' </summary>
    Public Sub UpdateRegistrationEmail(ClientInfo As BusinessEntities.ClientInfo, EmailAddress As String) Implements IService_5_0.UpdateRegistrationEmail
        Try
            Dim oClient As New Core.CoreClient(Of IClientService)
            oClient.Instance.UpdateRegistrationEmail(ClientInfo.RegistrationGuid, EmailAddress)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Needs the registration record to obtain the customer id used by the product service. It then
    ''' makes four lookups: EXP types, DOM types, EXP services and DOM services. Both lists are
    ''' rebuilt with EXP entries before DOM entries. When no registration is found, Result is False
    ''' with the GUID in Description, and the ByRef lists are left as the caller sent them.
    ''' </summary>
    Public Function GetProductTypesServices(ClientInfo As ClientInfo, ByRef ProductTypes As List(Of ProductRecord), ByRef ProductServices As List(Of ServiceRecord)) As CallResponse Implements IService_5_0.GetProductTypesServices
        Dim oResponse = New CallResponse
        Dim oDiagnosticInfo As String = String.Empty

        Try
            oDiagnosticInfo = String.Format("Getting the Registration Record for GUID ({0})", ClientInfo.RegistrationGuid.ToString())
            Using oClient As New Core.CoreClient(Of IClientService)
                Dim oRegRec = oClient.Instance.GetPackRegistration(ClientInfo.RegistrationGuid)

                If oRegRec IsNot Nothing Then
                    Using oPClient As New Core.CoreClient(Of IProductService)
                        oDiagnosticInfo = "Get the EXP Product Types"

                        Dim oEXPProductTypes = oPClient.Instance.GetProductTypes("EXP", oRegRec.Regs_CRMCustID, ClientInfo.Entity, String.Empty, True)
                        oDiagnosticInfo = "Get the DOM Product Types"

                        Dim oDOMProductTypes = oPClient.Instance.GetProductTypes("DOM", oRegRec.Regs_CRMCustID, ClientInfo.Entity, String.Empty, True)
                        ProductTypes = New List(Of ProductRecord)

                        If oEXPProductTypes IsNot Nothing AndAlso oEXPProductTypes.Count > 0 Then
                            oDiagnosticInfo = "Filling the EXP Product Types"
                            For Each oProduct In oEXPProductTypes
                                Dim oPackProductRec = New DataEntities.ProductRecord
                                oPackProductRec.ID = oProduct.ID
                                ' EXP products count as dutiable when their trimmed, upper-cased
                                ' type equals "EPX", even if their own flag is False. For example,
                                ' " epx " gives True. A Nothing ProductType1 throws here and is
                                ' reported with this step's label.
                                oPackProductRec.Dutiable = (oProduct.ProductType1.Trim().ToUpper() = "EPX") OrElse oProduct.Dutiable
                                oPackProductRec.Product_Code = oProduct.ProductType1
                                oPackProductRec.Product_Name = oProduct.CustomerDescription
                                oPackProductRec.Product_Description = oProduct.Description
                                oPackProductRec.ProductGroup_Code = oProduct.ProductGroup
                                ProductTypes.Add(oPackProductRec)
                            Next
                        End If

                        If oDOMProductTypes IsNot Nothing AndAlso oDOMProductTypes.Count > 0 Then
                            oDiagnosticInfo = "Filling the DOM Product Types"
                            For Each oProduct In oDOMProductTypes
                                Dim oPackProductRec = New DataEntities.ProductRecord
                                oPackProductRec.ID = oProduct.ID
                                ' DOM products keep the back-office Dutiable flag unchanged.
                                oPackProductRec.Dutiable = oProduct.Dutiable
                                oPackProductRec.Product_Code = oProduct.ProductType1
                                oPackProductRec.Product_Name = oProduct.CustomerDescription
                                oPackProductRec.Product_Description = oProduct.Description
                                oPackProductRec.ProductGroup_Code = oProduct.ProductGroup
                                ProductTypes.Add(oPackProductRec)
                            Next
                        End If

                        oDiagnosticInfo = "Get the EXP Services"
                        Dim oEXPProductServices = oPClient.Instance.GetProductServices("EXP", oRegRec.Regs_CRMCustID, ClientInfo.Entity, String.Empty, True)
                        oDiagnosticInfo = "Get the DOM Services"
                        Dim oDomProductServices = oPClient.Instance.GetProductServices("DOM", oRegRec.Regs_CRMCustID, ClientInfo.Entity, String.Empty, True)
                        ProductServices = New List(Of ServiceRecord)

                        If oEXPProductServices IsNot Nothing AndAlso oEXPProductServices.Count > 0 Then
                            oDiagnosticInfo = "Filling the EXP Services"
                            For Each oItem In oEXPProductServices
                                Dim oPackServiceRec = New DataEntities.ServiceRecord()
                                oPackServiceRec.ID = oItem.ID
                                oPackServiceRec.Product_Group = oItem.ProductGroup
                                oPackServiceRec.Service = oItem.Service
                                oPackServiceRec.ServiceName = oItem.ServiceName
                                ' CanBeCombinedWith is always sent empty; only the two "cannot be
                                ' combined" lists come from the back office.
                                oPackServiceRec.CanBeCombinedWith = String.Empty
                                oPackServiceRec.CannotbeCombinedWSrv = oItem.CannotbeCombinedWSrv
                                oPackServiceRec.CannotbeCombinedWProd = oItem.CannotbeCombinedWProd
                                ProductServices.Add(oPackServiceRec)
                            Next
                        End If

                        If oDomProductServices IsNot Nothing AndAlso oDomProductServices.Count > 0 Then
                            oDiagnosticInfo = "Filling the DOM Services"
                            For Each oItem In oDomProductServices
                                Dim oPackServiceRec = New DataEntities.ServiceRecord()
                                oPackServiceRec.ID = oItem.ID
                                oPackServiceRec.Product_Group = oItem.ProductGroup
                                oPackServiceRec.Service = oItem.Service
                                oPackServiceRec.ServiceName = oItem.ServiceName
                                oPackServiceRec.CanBeCombinedWith = String.Empty
                                oPackServiceRec.CannotbeCombinedWSrv = oItem.CannotbeCombinedWSrv
                                oPackServiceRec.CannotbeCombinedWProd = oItem.CannotbeCombinedWProd
                                ProductServices.Add(oPackServiceRec)
                            Next
                        End If

                        'hide Shield for older client versions
                        If ClientInfo.ApplicationVersion < 6017 AndAlso ProductServices IsNot Nothing AndAlso ProductServices.Count > 0 Then
                            ' Builds a new list without every service whose name matches
                            ' case-insensitively under the invariant culture, so "SHIELD" and
                            ' "shield" are removed too.
                            ProductServices = ProductServices.Where(Function(o) Not String.Equals(o.Service, "Shield", StringComparison.InvariantCultureIgnoreCase)).ToList()
                        End If

                        oResponse.Result = True
                        oResponse.Description = String.Empty
                        Return oResponse
                    End Using
                End If

                oResponse.Result = False
                oResponse.Description = String.Format("Cannot get the PACK registration record for GUID({0})", ClientInfo.RegistrationGuid.ToString())
                Return oResponse
            End Using
        Catch ex As Exception
            Helpers.LogExceptions("GetProductTypesServices", String.Format("{0}{1}{2}", ex.ToString, " while ", oDiagnosticInfo), 5)
            oResponse.Result = False
            oResponse.Description = ex.Message
            Return oResponse
        End Try
    End Function

    ''' <summary>
    ''' Fetches customer settings with default search options and maps only each setting's
    ''' AccountEntity into a new RoadFreightSettingRecord. Result is True even when no settings come
    ''' back, and the ByRef list is then empty rather than Nothing.
    ''' </summary>
    Public Function GetRoadFrieghtSettings(ClientInfo As ClientInfo, ByRef RoadFreightSettings As List(Of RoadFreightSettingRecord)) As CallResponse Implements IService_5_0.GetRoadFrieghtSettings
        Dim oResponse = New CallResponse
        Dim oDiagnosticInfo As String = String.Empty

        Try
            RoadFreightSettings = New List(Of RoadFreightSettingRecord)
            Dim CustomerSettings As List(Of PackCustomerSettingRecord)

            Using oClient As New Core.CoreClient(Of IClientService)
                Dim obj = oClient.Instance
                Dim cnt = 0

                Dim oSearchOptions = New SearchOptions

                CustomerSettings = obj.GetCustomerSettings(oSearchOptions, 0, 0, cnt)

            End Using


            ' A Nothing or empty settings list skips the mapping, so the caller receives the empty
            ' list created at the start of the Try.
            If CustomerSettings IsNot Nothing AndAlso CustomerSettings.Count > 0 Then
                For Each oitem In CustomerSettings
                    Dim oCTSItem As New RoadFreightSettingRecord() With {.AccountEntity = oitem.AccountEntity}
                    RoadFreightSettings.Add(oCTSItem)
                Next
            End If


            oResponse.Result = True
            oResponse.Description = String.Empty
            Return oResponse

        Catch ex As Exception
            Helpers.LogExceptions("GetRoadFrieghtSettings", String.Format("{0}{1}{2}", ex.ToString, " while ", oDiagnosticInfo), 5)
            oResponse.Result = False
            oResponse.Description = ex.Message
            Return oResponse
        End Try
    End Function

    ''' <summary>
    ''' Codes sent in each activity log record through LogClientInfo.
    ''' ManifestWaybillsWithCommercialInvoices reuses the ManifestWaybills code, so the two
    ''' operations cannot be told apart in the log. Changing an existing value changes what is
    ''' recorded for that operation.
    ''' </summary>
    Public Enum Activity As Integer
        RegisterCustomer = 1
        AddAccount = 2
        CalculateRate = 3
        CancelPickup = 4
        CheckForUpgrades = 5
        GetAddressBook = 6
        GetNews = 7
        GetWaybillRange = 8
        LogException = 9
        LogPickupRequest = 10
        ManifestWaybills = 11
        RemoveAccount = 12
        SendAddressBook = 13
        TestConnectivity = 14
        TrackWaybill = 15
    End Enum
End Class
