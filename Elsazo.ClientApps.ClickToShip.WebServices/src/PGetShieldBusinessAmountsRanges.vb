' Reads the ExpMinValue, ExpMaxValue, DomMinValue and DomMaxValue settings from the setting
' service for the caller's entity and returns them together as one ShieldBusinessAmountsRanges
' object. DAL first resolves the entity code from ClientInfo to a company, and that company's Id
' keys the setting lookups. Failures are logged and reported through CallResponse.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.AlbeRel.Alerting.Contracts

Friend Class PGetShieldBusinessAmountsRanges : Inherits BaseProcess
    Private _ClientInfo As ClientInfo = Nothing
    Private _ShieldBusinessAmountsRanges As ShieldBusinessAmountsRanges = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#Region " Properties "
    Friend ReadOnly Property ShieldBusinessAmountsRanges() As ShieldBusinessAmountsRanges
        Get
            Return _ShieldBusinessAmountsRanges
        End Get
    End Property
    Friend ReadOnly Property CallResponse() As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property
#End Region

#Region " Constructors "
    Private Sub New()
    End Sub
    Friend Sub New(ByVal ClientInfo As ClientInfo)
        _ClientInfo = ClientInfo
    End Sub
#End Region

#Region " Methods - Process "
    Protected Overrides Sub Process()
        ' No values are set here; Result becomes True only after all four settings are read and
        ' the ranges object is built.
        _CallResponse = New Common.Contracts.CallResponse()
        Try
            Dim ExpMinValue As Single = 0.0
            Dim ExpMaxValue As Single = 0.0
            Dim DomMinValue As Single = 0.0
            Dim DomMaxValue As Single = 0.0
            Dim customer As DbModels.SysData.SysCompany = Nothing
            Using dal As DAL = New DAL()
                ' If GetEntity returns Nothing, the customer.Id access below throws and the call
                ' is reported as failed.
                customer = dal.GetEntity(_ClientInfo.Entity)
            End Using


            Using AlertingProxy As CoreClient(Of ISettingService) = New CoreClient(Of ISettingService)(GetType(ISettingService).FullName)

                ' Convert.ToSingle turns a Nothing setting into 0, while a value it cannot convert
                ' throws and fails the whole call.
                ExpMinValue = Convert.ToSingle(AlertingProxy.Instance.GetSetting(Enums.Ids.Id.Configuration, customer.Id, Enums.Ids.Setting.ExpMinValue, True))
                ExpMaxValue = Convert.ToSingle(AlertingProxy.Instance.GetSetting(Enums.Ids.Id.Configuration, customer.Id, Enums.Ids.Setting.ExpMaxValue, True))
                DomMinValue = Convert.ToSingle(AlertingProxy.Instance.GetSetting(Enums.Ids.Id.Configuration, customer.Id, Enums.Ids.Setting.DomMinValue, True))
                DomMaxValue = Convert.ToSingle(AlertingProxy.Instance.GetSetting(Enums.Ids.Id.Configuration, customer.Id, Enums.Ids.Setting.DomMaxValue, True))

            End Using
            _ShieldBusinessAmountsRanges = New ShieldBusinessAmountsRanges With {
                .ExpMinValue = ExpMinValue,
                .ExpMaxValue = ExpMaxValue,
                .DomMinValue = DomMinValue,
                .DomMaxValue = DomMaxValue
            }
            _CallResponse.Result = True
            _CallResponse.Description = String.Empty
        Catch ex As Exception
            ' On failure _ShieldBusinessAmountsRanges stays Nothing, so no partial ranges are
            ' returned.
            Helpers.LogExceptions("GetShieldBusinessAmountsRanges", ex.Message, Enums.ApplicationModule.WebService)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub
    Protected Overrides Sub Validate()
    End Sub
#End Region

End Class
