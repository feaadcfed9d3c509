' Looks up each registered account passed in through SalesForceHelper, then reads each requested
' customer setting for it from the setting service, producing a new list of records with the same
' number, entity and keys. The constructor stores the input list in _Settings, Process walks it
' through the Settings property and replaces _Settings with the result only when every account
' succeeds. Any failure is caught once, logged and reported through CallResponse with Result False
' and the exception message; Settings then still returns the caller's input list.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.Reach.Api.Contracts

Friend Class PGetRegisteredAccountsSettings : Inherits BaseProcess
    Private _ClientInfo As ClientInfo = Nothing
    Private _Settings As List(Of RegisteredAccountSettingsRecord) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#Region " Properties "
    Friend ReadOnly Property Settings() As List(Of RegisteredAccountSettingsRecord)
        Get
            Return _Settings
        End Get
    End Property
    Friend ReadOnly Property CallResponse() As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property
#End Region

#Region " Constructors "
    Private Sub New(ByVal clientInfo1 As Object, ByVal clientInfo As Object)
    End Sub
    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal Settings As List(Of RegisteredAccountSettingsRecord))
        _ClientInfo = ClientInfo
        _Settings = Settings
    End Sub
#End Region

#Region " Methods - Process "
    ''' <summary>
    ''' CallResponse starts as success and is switched to failure only in the catch block, so
    ''' callers must check Result before trusting Settings.
    ''' </summary>
    Protected Overrides Sub Process()
        _CallResponse = New Common.Contracts.CallResponse With {
            .Result = True,
            .Description = String.Empty
        }
        Try
            Dim SettingsList As List(Of RegisteredAccountSettingsRecord) = New List(Of RegisteredAccountSettingsRecord)
            Using CoreProxy As CoreClient(Of ISettingService) = New CoreClient(Of ISettingService)(GetType(ISettingService).FullName)
                Using ClientProxy As CoreClient(Of Reach.Api.Contracts.IClientService) = New CoreClient(Of Reach.Api.Contracts.IClientService)(GetType(Reach.Api.Contracts.IClientService).FullName & "_v2")
                    ' A Nothing input list makes this loop throw, which ends as a failed
                    ' CallResponse rather than an unhandled error.
                    For Each setting As RegisteredAccountSettingsRecord In Settings
                        Dim request As SearchOptions = New SearchOptions()
                        Dim entities As List(Of DbModels.SysData.SysCompany) = Nothing
                        Using dal As DAL = New DAL()
                            entities = dal.GetEntities(setting.CountryCode)
                        End Using
                        request.FilterOptions.Add(New FilterByOptions("AccountNo", FilterByOptions.FilterOperatorOptions.EqualsTo, setting.Number))
                        ' Only entities whose Code is not numeric are offered as entity codes; for
                        ' example, codes "12" and "AB" leave just "AB" in the filter list.
                        request.FilterOptions.Add(New FilterByOptions("EntityCode", FilterByOptions.FilterOperatorOptions.EqualsToList, entities.Where(Function(o) Not IsNumeric(o.Code)).Select(Function(o) o.Code).ToList()))
                        request.FilterOptions.Add(New FilterByOptions("Deleted", FilterByOptions.FilterOperatorOptions.EqualsTo, False))
                        ' Each of the three checks below throws and ends the whole batch, so one
                        ' bad account number yields no settings for any account.
                        Dim accountsResponse As SearchAccountsResponse = SalesForceHelper.GetAccount(request)
                        If accountsResponse Is Nothing Then
                            Throw New Exception("Failed to get account information for account number " & setting.Number)
                        End If
                        If accountsResponse.HasErrors Then
                            Throw New Exception("Account number " & setting.Number & " errors: " & String.Join(",", accountsResponse.Notifications.Select(Function(o) o.Message)))
                        End If
                        If accountsResponse.Accounts Is Nothing OrElse accountsResponse.Accounts.Count() = 0 Then
                            Throw New Exception("Customer not found for account number " & setting.Number)
                        End If
                        ' When several accounts match, the first one returned is used.
                        Dim customer As Account = accountsResponse.Accounts.First()
                        ' In VB a String compared to Nothing is also equal when it is empty, so
                        ' this only turns a missing value into String.Empty.
                        If customer.TaxRegisterationNo = Nothing Then customer.TaxRegisterationNo = String.Empty
                        Dim record As RegisteredAccountSettingsRecord = New RegisteredAccountSettingsRecord With {
                            .Number = setting.Number,
                            .Entity = setting.Entity
                        }
                        For Each kvpSetting As KeyValuePair(Of String, String) In setting.Settings
                            ' The setting key must parse as an integer id; CInt throws otherwise,
                            ' and the whole batch fails.
                            Dim settingValue As SystemCustomerSettingRecord = CoreProxy.Instance.GetCustomerSetting(Enums.Ids.Id.Configuration, setting.Entity, customer.ID, CInt(kvpSetting.Key), True)
                            If settingValue IsNot Nothing Then
                                record.Settings.Add(kvpSetting.Key, settingValue.Value.ToString())
                            Else
                                ' A setting with no stored value is reported as the text False
                                ' instead of being left out.
                                record.Settings.Add(kvpSetting.Key, "False")
                            End If
                        Next
                        SettingsList.Add(record)
                    Next setting
                End Using
            End Using
            ' From here on, Settings returns the output list instead of the input list.
            _Settings = SettingsList
        Catch ex As Exception
            Helpers.LogExceptions("GetRegisteredAccountsSettings", ex.Message, Enums.ApplicationModule.WebService)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub
    Protected Overrides Sub Validate()
    End Sub
#End Region

End Class
