' Wraps calls to remote services as BaseProcess subclasses. Each class takes its inputs through a
' constructor and does its work in the overridden Process. Where a class exposes a CallResponse,
' it reports the outcome there through Result, Description and sometimes AdditionalData. Remote
' services are reached through CoreClient instances keyed by the contract interface's full type
' name and disposed by Using blocks, and local lookups go through DAL. Every Process catches all
' exceptions and logs them through Helpers.LogExceptions; where a CallResponse exists, the
' exception becomes Result False with the exception message as Description.
Imports Elsazo.Core
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

#Region "CalculateRateNew"
Friend Class PCalculateRateNew
    Inherits BaseProcess

    Private _ClientInfo As ClientInfo = Nothing
    Private _RateCalculateRecord As RateCalculateRecord = Nothing
    ''' <summary>
    ''' Stays Nothing until Process runs, because it is created at the start of Process rather than
    ''' in the constructor.
    ''' </summary>
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing

    ''' <summary>
    ''' Returns the same instance passed to the constructor, updated in place with Amount, Currency
    ''' and UsedAccountRate once the service call returns.
    ''' </summary>
    Friend ReadOnly Property RateCalculateRecord() As RateCalculateRecord
        Get
            Return _RateCalculateRecord
        End Get
    End Property

    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

    Friend Sub New(ClientInfo As ClientInfo, RateCalculateRecord As RateCalculateRecord)
        _ClientInfo = ClientInfo
        _RateCalculateRecord = RateCalculateRecord
    End Sub

    ''' <summary>
    ''' The private parameterless constructor stops callers from building an instance without its
    ''' inputs.
    ''' </summary>
    Private Sub New()

    End Sub

    Protected Overrides Sub Process()
        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Try
            ' A failed version check throws here, so the Catch below reports it the same way as a
            ' service failure: Result False, with the upgrade message as Description.
            If (Helpers.ValidateVersion(_ClientInfo)) Then
                Using objPCPClient As New CoreClient(Of Elsazo.AlbeRel.PackCentral.Contracts.IClientService)(GetType(Elsazo.AlbeRel.PackCentral.Contracts.IClientService).FullName, Nothing, Nothing)
                    ' The service works on a converted entity, so the lines after the call copy
                    ' its Amount, Currency and UsedAccountRate back to the caller's record;
                    ' without that copy the caller's record would keep its old values.
                    Dim objPackRateCalculateRecord = Helpers.ConvertToPackRateCalculationEntity(_RateCalculateRecord)
                    Dim oPackResponse = objPCPClient.Instance.CalculateHAWBCharges(objPackRateCalculateRecord)
                    _RateCalculateRecord.Amount = objPackRateCalculateRecord.Amount
                    _RateCalculateRecord.Currency = objPackRateCalculateRecord.Currency
                    _RateCalculateRecord.UsedAccountRate = objPackRateCalculateRecord.UsedAccountRate

                    ' The service's own result and description are passed through unchanged.
                    _CallResponse.Result = oPackResponse.Result
                    _CallResponse.Description = oPackResponse.Description
                End Using
            Else
                Throw New System.Exception("You need to check for upgrades")
            End If
        Catch ex As Exception
            Helpers.LogExceptions(ex.Message, "CalculateRateNew", Elsazo.Lib.LogCategory.Error)
            _CallResponse.Description = ex.Message
            _CallResponse.Result = False
        End Try
    End Sub

    Protected Overrides Sub Validate()

    End Sub
End Class
#End Region

#Region "CancelPickup"
''' <summary>
''' Asks the remote client service to cancel the pickup identified by the record's CollectionGUID,
''' for the client's registration and entity.
''' </summary>
Friend Class PCancelPickup
    Inherits BaseProcess

    Private _ClientInfo As ClientInfo = Nothing
    Private _PickupRecord As [Lib].DataEntities.PickupRecord = Nothing

    Friend Sub New(ClientInfo As ClientInfo, PickupRecord As [Lib].DataEntities.PickupRecord)
        _ClientInfo = ClientInfo
        _PickupRecord = PickupRecord
    End Sub
    Private Sub New()

    End Sub

    Protected Overrides Sub Process()
        Try
            Helpers.LogClientInfo(_ClientInfo, Elsazo.Lib.LogCategory.Information)
            Using objPCPClient As New CoreClient(Of Elsazo.AlbeRel.PackCentral.Contracts.IClientService)(GetType(Elsazo.AlbeRel.PackCentral.Contracts.IClientService).FullName, Nothing, Nothing)
                objPCPClient.Instance.CancelPickup(_ClientInfo.RegistrationGuid, _PickupRecord.CollectionGUID, _ClientInfo.Entity)
            End Using
        Catch ex As Exception
            Helpers.LogExceptions(ex.Message, "CancelPickup", Elsazo.Lib.LogCategory.Error)
        End Try

    End Sub

    Protected Overrides Sub Validate()

    End Sub
End Class
#End Region
''' <summary>
''' Reads one alerting-system setting for a country and returns it as a string in
''' CallResponse.AdditionalData.
''' </summary>
Public Class PGetAlertingSystemSettings : Inherits Elsazo.ClientApps.Lib.Framework.Common.BaseProcess

    Private _ClientInfo As ClientInfo = Nothing
    Private _SettingId As Integer = 0
    Private _Entity As String = String.Empty
    Private _Country As String = String.Empty
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing

    Public ReadOnly Property CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

    Private Sub New()

    End Sub

    Public Sub New(ClientInfo As ClientInfo, SettingId As Integer, Optional Country As String = "", Optional Entity As String = "")
        _ClientInfo = ClientInfo
        _SettingId = SettingId
        _Country = Country
        _Entity = Entity
        ' Created here rather than in Process, so CallResponse is non-null even before Process
        ' runs.
        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse()
    End Sub

    Protected Overrides Sub Process()
        Try

            Using objDAL As New WebServices.DAL()


                Using objAlertingSetting As New CoreClient(Of Elsazo.AlbeRel.Alerting.Contracts.ISettingService)(GetType(Elsazo.AlbeRel.Alerting.Contracts.ISettingService).FullName, Nothing, Nothing)
                    ' An explicit Country wins; when Country is empty or whitespace, the
                    ' CountryCode of the entity looked up through DAL is used instead.
                    Dim country = If(String.IsNullOrWhiteSpace(_Country), objDAL.GetEntity(_Entity).CountryCode, _Country)
                    ' Result is set before GetSetting runs; if that call throws, the Catch sets it
                    ' back to False.
                    _CallResponse.Result = True
                    _CallResponse.AdditionalData = CStr(objAlertingSetting.Instance.GetSetting(2, country, _SettingId, True))
                    _CallResponse.Description = String.Empty
                End Using
            End Using
        Catch ex As Exception
            Helpers.LogExceptions("PGetAlertingSystemSetttings", ex.Message, Elsazo.Lib.LogCategory.Error)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    Protected Overrides Sub Validate()

    End Sub

End Class
#Region "GetLimitationOfLiabilitySetting"
''' <summary>
''' Reads a per-company setting and returns it upper-cased with a currency code inserted, in
''' CallResponse.AdditionalData.
''' </summary>
Friend Class PGetLimitationOfLiabilitySettings : Inherits Elsazo.ClientApps.Lib.Framework.Common.BaseProcess

    Private _ClientInfo As ClientInfo = Nothing
    Private _Entity As String = String.Empty
    Private _SettingId As Integer = 0
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing


    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

    Private Sub New()

    End Sub

    Friend Sub New(ClientInfo As ClientInfo, Entity As String, SettingId As Integer)
        _ClientInfo = ClientInfo
        _Entity = Entity
        _SettingId = SettingId
        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse()
    End Sub

    Protected Overrides Sub Process()

        Try
            Using objSettingservice As New CoreClient(Of Elsazo.AlbeRel.Core.Contracts.ISettingService)(GetType(Elsazo.AlbeRel.Core.Contracts.ISettingService).FullName, Nothing, Nothing)
                Using objDAL As New DAL()

                    Dim objSysCompany = objDAL.GetEntity(_Entity)
                    ' First reads the company-specific value, with the last argument False, keyed
                    ' by the company Id converted to a string.
                    Dim setting_value As String = objSettingservice.Instance.GetSetting(1, CStr(objSysCompany.Id), _SettingId, False).ToString()
                    Dim retCurrencyCode As String = String.Empty

                    ' A non-empty company value is paired with the currency of the company's
                    ' country; otherwise the setting is read again with the last argument True and
                    ' paired with the currency DAL returns for an empty country code.
                    If Not String.IsNullOrWhiteSpace(setting_value) Then
                        retCurrencyCode = objDAL.GetCurrencyCodeByCountry(objSysCompany.CountryCode)
                    Else
                        setting_value = CStr(objSettingservice.Instance.GetSetting(1, CStr(objSysCompany.Id), _SettingId, True))
                        retCurrencyCode = objDAL.GetCurrencyCodeByCountry(String.Empty)
                    End If

                    _CallResponse.Result = True
                    ' Upper-cases the text and inserts the currency code after every "- ". For
                    ' example, "limit - 500" with currency EUR becomes "LIMIT - EUR500"; text
                    ' without "- " is only upper-cased.
                    _CallResponse.AdditionalData = setting_value.ToUpper().Replace("- ", "- " & retCurrencyCode)

                End Using


            End Using

        Catch ex As Exception
            Helpers.LogExceptions("PGetLimitationOfLiabilitySettings", ex.Message & vbNewLine & ex.StackTrace, Elsazo.Lib.LogCategory.Error)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    Protected Overrides Sub Validate()

    End Sub

End Class
#End Region
