' Sends a pickup request and its waybills from the client to the central service. Process checks
' the client version and logs the client info. In one client-service session it reads the pack
' registration, which decides through a customer setting whether the waybills take the account's
' entity as their origin. It then converts the waybills and the pickup record to their central
' forms and logs them with LogPickupRequestClientInfo, copying that call's result and additional
' data into CallResponse.
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.Core
Imports Elsazo.Core.BaseProcess
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.Core.Components
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.AlbeRel.Core.Contracts

Friend Class PLogPickupRequest
    Inherits BaseProcess

#Region "Fields"
    Private _ClientInfo As ClientInfo = Nothing
    Private _PickupRequestRecord As PickupRecord = Nothing
    Private _WaybillRecords As List(Of WaybillRecord) = Nothing
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing
#End Region

#Region "Properties"
    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return Me._CallResponse
        End Get
    End Property
#End Region

#Region "Methods"

    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal PickupRequestRecord As PickupRecord, ByVal WaybillRecords As List(Of WaybillRecord))
        _ClientInfo = ClientInfo
        _PickupRequestRecord = PickupRequestRecord
        _WaybillRecords = WaybillRecords
    End Sub

    Private Sub New()

    End Sub

    Protected Overrides Sub Process()
        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse

        Try
            ' You need to check for upgrades
            If Helpers.ValidateVersion(_ClientInfo) Then

                ' The central waybills keep their own origin entity unless the customer setting
                ' parses as True; then the account's entity is their origin.
                Dim useAccountEntityAsOriginEntity As Boolean = False

                Helpers.LogClientInfo(_ClientInfo, Elsazo.ClientApps.Lib.Framework.Common.Enumerations.LogLevel.Info)

                ' One client-service session serves both the registration lookup and the final
                ' logging call.
                Using service = New CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)
                    Dim packRecord As PackRegistrationRecord = service.Instance.GetPackRegistration(_ClientInfo.RegistrationGuid)
                    ' The setting is read only for registrations with a positive CRM customer id.
                    ' Otherwise the waybills keep their own origin entity.
                    If packRecord IsNot Nothing AndAlso packRecord.Regs_CRMCustID > 0 Then
                        Using settings = New CoreClient(Of ISettingService)(GetType(ISettingService).FullName, Nothing, Nothing)
                            Dim value = settings.Instance.GetCustomerSetting(SystemCustomerSettingTypes.PackCentralWS, _ClientInfo.Entity, packRecord.Regs_CRMCustID, 12, False)
                            Dim boolValue As Boolean = False
                            ' TryParse fails on text such as "1" or "yes", which leaves the flag
                            ' False.
                            If value IsNot Nothing AndAlso Boolean.TryParse(value.Value, boolValue) Then
                                useAccountEntityAsOriginEntity = boolValue
                            End If
                        End Using
                    End If

                    ' The flag and the client's entity decide the origin entity of the converted
                    ' waybills; the application version and registration GUID also go into the
                    ' conversion.
                    Dim centralWaybills = Helpers.ConvertToCentralWaybillRecord(useAccountEntityAsOriginEntity, _ClientInfo.Entity, _WaybillRecords, _ClientInfo.ApplicationVersion, _ClientInfo.RegistrationGuid)
                    Dim centralPickUpRequest = Helpers.ConvertToCentralPickupRequest(_PickupRequestRecord, _PickupRequestRecord.Vehicle_Type)

                    'new service LogPickupRequest
                    Dim result As CallResponse
                    Dim entity = _ClientInfo.Entity
                    ' The client's entity and registration GUID are sent along with the converted
                    ' request and waybills.
                    result = service.Instance.LogPickupRequestClientInfo(_ClientInfo.RegistrationGuid, entity, centralPickUpRequest, centralWaybills)
                    ' A Nothing result leaves CallResponse as newly created and raises no error.
                    ' Description is never copied from the service result.
                    If result IsNot Nothing Then
                        _CallResponse.Result = result.Result
                        _CallResponse.AdditionalData = result.AdditionalData
                    End If
                End Using

            Else
                ' Throwing sends the outdated-client case through the same Catch, so it is logged
                ' and reported like any other failure.
                Throw New Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            Helpers.LogExceptions(ex.Message, "LogPickupRequest", Elsazo.ClientApps.Lib.Framework.Common.Enumerations.LogLevel.Error)
            _CallResponse.Description = ex.Message
            _CallResponse.Result = False
        End Try
    End Sub

    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
