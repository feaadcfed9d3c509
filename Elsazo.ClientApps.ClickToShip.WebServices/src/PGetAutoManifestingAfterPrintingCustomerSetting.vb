' Reports whether the customer behind the client's registration has a true value for one
' PackCentral customer setting. The registration GUID is first resolved to a registration record,
' whose CRM customer ID then keys the setting lookup for the client's entity. Value defaults to
' False and stays False when the registration, CRM ID or setting is missing or unreadable. Those
' cases still return a successful CallResponse, and only exceptions mark it as failed.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.AlbeRel.Core.Contracts

Friend Class PGetAutoManifestingAfterPrintingCustomerSetting
  Inherits BaseProcess

#Region "Properties"

  Private _ClientInfo As ClientInfo = Nothing
  Private _Value As Boolean = False
  Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region "External Properties"

  Friend ReadOnly Property Value As Boolean
    Get
      Return _Value
    End Get
  End Property

  Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property

#End Region

  Private Sub New()
  End Sub

#Region "Constructors"

  Friend Sub New(ClientInfo As ClientInfo)
    _ClientInfo = ClientInfo
  End Sub

#End Region

#Region "Methods"

  Protected Overrides Sub Process()
    _CallResponse = New Common.Contracts.CallResponse
    Try
      ' Reset on every run, so a repeated Process call never carries over an earlier True.
      _Value = False
      Dim PackRegistrationRecord As Elsazo.AlbeRel.PackCentral.Contracts.PackRegistrationRecord = Nothing
      Using Service As New CoreClient(Of Elsazo.AlbeRel.PackCentral.Contracts.IClientService)(GetType(Elsazo.AlbeRel.PackCentral.Contracts.IClientService).FullName, Nothing, Nothing)
        PackRegistrationRecord = Service.Instance.GetPackRegistration(_ClientInfo.RegistrationGuid)
      End Using
      ' A CRM customer ID of 0 counts as having no customer, so the setting lookup is skipped and
      ' Value stays False.
      If PackRegistrationRecord IsNot Nothing AndAlso PackRegistrationRecord.Regs_CRMCustID <> 0 Then
        Using Service As New CoreClient(Of Elsazo.AlbeRel.Core.Contracts.ISettingService)(GetType(Elsazo.AlbeRel.Core.Contracts.ISettingService).FullName, Nothing, Nothing)
          ' Setting number 15 of the PackCentralWS customer settings is read for this entity and
          ' customer.
          Dim Setting As SystemCustomerSettingRecord = Service.Instance.GetCustomerSetting(SystemCustomerSettingTypes.PackCentralWS, _ClientInfo.Entity, PackRegistrationRecord.Regs_CRMCustID, 15, False)
          If Setting IsNot Nothing Then
            Dim Result As Boolean = False
            ' Only a string that parses as a Boolean changes Value. For example, "True" gives
            ' True, while "1" or an empty value leaves False.
            If Not String.IsNullOrEmpty(Setting.Value) AndAlso Boolean.TryParse(Setting.Value, Result) Then
              _Value = Result
            End If
          End If
        End Using
      End If
      _CallResponse.Result = True
      _CallResponse.Description = String.Empty
    Catch ex As Exception
      LogExceptions("GetAutoManifestingAfterPrintingCustomerSetting", ex.Message, 6)
      _CallResponse.Result = False
      _CallResponse.Description = ex.Message
    End Try
  End Sub

  Protected Overrides Sub Validate()
  End Sub

#End Region

End Class
