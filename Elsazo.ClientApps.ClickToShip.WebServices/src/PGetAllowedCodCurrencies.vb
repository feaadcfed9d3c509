' Reads one website setting for a given entity and returns it as a string in
' CallResponse.AdditionalData. The entity code is resolved to a company record through DAL, and
' that record's Id is the key for the alerting setting service. Failures are logged and reported
' through CallResponse.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Core
Imports Elsazo.DbModels.SysData

Friend Class PGetAllowedCodCurrencies
  Inherits Elsazo.ClientApps.Lib.Framework.Common.BaseProcess

#Region "Properties"

  Private _ClientInfo As ClientInfo = Nothing
  Private _Entity As String = String.Empty
  Private _SettingId As Integer = 0
  Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing

#End Region

#Region "External Properties"

  Friend ReadOnly Property CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property

#End Region

  Private Sub New()
  End Sub

#Region "Constructors"
  Friend Sub New(ClientInfo As ClientInfo, Entity As String, SettingId As Integer)
    _ClientInfo = ClientInfo
    _Entity = Entity
    _SettingId = SettingId
    ' The response is created here instead of in Process, so CallResponse is never Nothing, even
    ' before Process runs.
    _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
  End Sub
#End Region

#Region "Methods"

  Protected Overrides Sub Process()
    Try
      Using D As New DAL()
        Using AlertingService As New CoreClient(Of Elsazo.AlbeRel.Alerting.Contracts.ISettingService)(GetType(Elsazo.AlbeRel.Alerting.Contracts.ISettingService).FullName, Nothing, Nothing)
          ' If no company matches _Entity, reading CurrentEntity.Id throws, and Process reports
          ' failure.
          Dim CurrentEntity As SysCompany = D.GetEntity(_Entity)
          ' Result is set before the service call; if GetSetting throws, the catch resets it to
          ' False.
          _CallResponse.Result = True
          ' The company Id is passed as a string, and _SettingId chooses which setting is read.
          _CallResponse.AdditionalData = CStr(AlertingService.Instance.GetSetting(SystemSettingTypes.PublicWebSite, CStr(CurrentEntity.Id), _SettingId, True))
          _CallResponse.Description = String.Empty
        End Using
      End Using
    Catch ex As Exception
      LogExceptions("GetAllowedCodCurrencies", ex.Message, 6)
      _CallResponse.Result = False
      _CallResponse.Description = ex.Message
    End Try
  End Sub

  Protected Overrides Sub Validate()
  End Sub

#End Region


End Class
