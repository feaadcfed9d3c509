' Builds a list of road-freight settings from PackCentral customer settings. It fetches them with
' an empty search, so no filters apply, and copies only each record's AccountEntity into a new
' RoadFreightSettingRecord. An empty or missing service result still counts as success with an
' empty list, and exceptions are logged and reported through CallResponse.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core

Friend Class PGetRoadFrieghtSettings
  Inherits BaseProcess


#Region "Properties"

  Private _ClientInfo As ClientInfo = Nothing
  Private _RoadFreightSettings As List(Of RoadFreightSettingRecord) = Nothing


  Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region "External Properties"

  Friend ReadOnly Property RoadFreightSettings As List(Of RoadFreightSettingRecord)
    Get
      Return _RoadFreightSettings
    End Get
  End Property


  Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property

#End Region


#Region "Constructors"

  Friend Sub New(ClientInfo As ClientInfo)
    _ClientInfo = ClientInfo
  End Sub

  Private Sub New()
  End Sub

#End Region


#Region "Methods"

  Protected Overrides Sub Process()
    _CallResponse = New Common.Contracts.CallResponse
    Try
      Dim GetCustomerSettingsResponse As List(Of Elsazo.AlbeRel.PackCentral.Contracts.PackCustomerSettingRecord)
      Dim Total As Integer
      ' Created before the service call, so RoadFreightSettings is empty rather than Nothing when
      ' the fetch fails or returns nothing.
      _RoadFreightSettings = New List(Of RoadFreightSettingRecord)
      Using Service As New CoreClient(Of Elsazo.AlbeRel.PackCentral.Contracts.IClientService)
        ' An empty SearchOptions applies no filters, and Total receives the output of the call's
        ' last argument.
        GetCustomerSettingsResponse = Service.Instance.GetCustomerSettings(New SearchOptions, 0, 0, Total)
      End Using
      If GetCustomerSettingsResponse IsNot Nothing AndAlso GetCustomerSettingsResponse.Count > 0 Then
        For Each PackCustomerSetting As Elsazo.AlbeRel.PackCentral.Contracts.PackCustomerSettingRecord In GetCustomerSettingsResponse
          Dim RoadFreightSetting As New RoadFreightSettingRecord
          ' AccountEntity is the only field copied; every other field of the new record keeps its
          ' default.
          RoadFreightSetting.AccountEntity = PackCustomerSetting.AccountEntity
          ' Adds through the read-only property, which returns the same list as
          ' _RoadFreightSettings.
          RoadFreightSettings.Add(RoadFreightSetting)
        Next
      End If
      _CallResponse.Result = True
      _CallResponse.Description = String.Empty
    Catch ex As Exception
      LogExceptions(ex.Message, "GetRoadFrieghtSettings")
      _CallResponse.Result = False
      _CallResponse.Description = ex.Message
    End Try
  End Sub

  Protected Overrides Sub Validate()
    'Just empty because we need to skip the validation of backend process
  End Sub

#End Region


End Class
