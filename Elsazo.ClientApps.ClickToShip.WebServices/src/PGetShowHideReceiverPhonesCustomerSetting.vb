' Reads a Boolean customer setting for the registration behind the client and exposes it as Value,
' which defaults to True. Process looks up the pack registration by the client's registration
' GUID. Only when that registration has a nonzero CRM customer id does it ask the setting service
' for the customer's setting under the client's entity. Value takes the setting only when its text
' parses as a Boolean, and CallResponse reports success or the exception message.
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.Components
Imports Elsazo.Core.BaseProcess
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common
Friend Class PGetShowHideReceiverPhonesCustomerSetting
    Inherits Common.BaseProcess

#Region "Fields"
    Private _ClientInfo As ClientInfo
    Private _Value As Boolean
    Private _CallResponse As Contracts.CallResponse = Nothing
#End Region

#Region "Properties"
    Friend ReadOnly Property Value() As Boolean
        Get
            Return Me._Value
        End Get
    End Property
    Friend ReadOnly Property CallResponse() As Contracts.CallResponse
        Get
            Return Me._CallResponse
        End Get
    End Property
#End Region

#Region "Methods"

    Private Sub New()

    End Sub

    Friend Sub New(ByVal ClientInfo As ClientInfo)
        _ClientInfo = ClientInfo
    End Sub

    Protected Overrides Sub Process()
        _CallResponse = New Contracts.CallResponse

        Try
            ' True is the default for every path that finds no usable setting: no registration, a
            ' customer id of 0, no setting, or text that does not parse, such as "yes".
            _Value = True
            Dim record As PackRegistrationRecord = Nothing
            Using service = New CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)
                record = service.Instance.GetPackRegistration(_ClientInfo.RegistrationGuid)
            End Using
            ' This is a nonzero test, so a negative customer id also goes on to the setting
            ' lookup.
            If record IsNot Nothing AndAlso record.Regs_CRMCustID <> 0 Then
                Using settings = New CoreClient(Of ISettingService)(GetType(ISettingService).FullName, Nothing, Nothing)
                    Dim value = settings.Instance.GetCustomerSetting(SystemCustomerSettingTypes.PackCentralWS, _ClientInfo.Entity, record.Regs_CRMCustID, 25, False)
                    If value IsNot Nothing Then
                        Dim boolValue As Boolean = False
                        ' Boolean.TryParse accepts "True" or "false" in any letter case, so text
                        ' such as "1" keeps the default.
                        If Not String.IsNullOrEmpty(value.Value) AndAlso Boolean.TryParse(value.Value, boolValue) Then
                            _Value = boolValue
                        End If
                    End If
                End Using
            End If
            _CallResponse.Result = True
            _CallResponse.Description = String.Empty

        Catch ex As Exception
            Helpers.LogExceptions("PGetShowHideReceiverPhonesCustomerSetting", ex.Message, Elsazo.ClientApps.Lib.Framework.Common.Enumerations.LogLevel.Error)

            ' After a failure, Value may still hold the True default set at the start of the Try,
            ' so callers should check Result before using it.
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    Protected Overrides Sub Validate()

    End Sub
#End Region

End Class
