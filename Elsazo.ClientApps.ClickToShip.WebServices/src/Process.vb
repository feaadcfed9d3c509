' Two workers follow the BaseProcess pattern. Each takes the caller's ClientInfo, does its work in
' the overridden Process, and reports through a new CallResponse: Result is True on success, or
' False with the exception message on failure. PCheckForUpdates picks an upgrade path from the
' installed Service and client app versions, asks the PackCentral client service for target
' component records, and writes the answers into the UpgradeTaskRecord list it was given.
' PGetEntityLocalSettings loads the caller's company through the DAL, reads four public-website
' settings for it and packs them into an EntitySettings. Both result properties start as Nothing,
' so read them only after Process has run.
Imports System.ServiceModel
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports Elsazo.Core
Imports Elsazo.ClientApps.ClicktoShip.DBs

''' <summary>
''' Fills in available-version details on the caller's upgrade task list, and UpgradeTaskRecords
''' returns that same list object, so the caller sees every change made in place.
''' </summary>
Friend Class PCheckForUpdates
    Inherits BaseProcess

    Private _ClientInfo As ClickToShip.Lib.BusinessEntities.ClientInfo = Nothing
    Private _UpgradeTaskRecords As List(Of DataEntities.UpgradeTaskRecord) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

    Friend ReadOnly Property UpgradeTaskRecords As List(Of DataEntities.UpgradeTaskRecord)
        Get
            Return _UpgradeTaskRecords
        End Get
    End Property

    Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

    ''' <summary>
    ''' Keeps the caller's list reference rather than a copy, which is why updates made in Process
    ''' reach the caller.
    ''' </summary>
    Friend Sub New(ClientInfo As ClickToShip.Lib.BusinessEntities.ClientInfo, UpgradeTaskRecords As List(Of DataEntities.UpgradeTaskRecord))
        _ClientInfo = ClientInfo
        _UpgradeTaskRecords = UpgradeTaskRecords
    End Sub

    ''' <summary>
    ''' Keeps the class from being created without client info and a record list.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Runs exactly one branch, chosen by comparing installed versions against fixed thresholds.
    ''' Each branch sets Result True and exits, and leaving the Using block disposes the CoreClient.
    ''' </summary>
    Protected Overrides Sub Process()
        _CallResponse = New Common.Contracts.CallResponse
        Try
            Helpers.LogClientInfo(_ClientInfo, ClientInfoActivity.CheckForUpgrades)
            ' Find returns Nothing when a component is absent. Reading CurrentVersion on a missing
            ' record that a branch uses throws, and the Catch reports it as a False result.
            Dim ClientRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(Record) Record.ComponentType = ComponentType.ClientApp)
            Dim ServiceRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(Record) Record.ComponentType = ComponentType.Service)
            Dim TokenRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(Record) Record.ComponentType = ComponentType.TokenProvider)
            Using ContentClient As New CoreClient(Of AlbeRel.PackCentral.Contracts.IClientService)(GetType(AlbeRel.PackCentral.Contracts.IClientService).FullName, Nothing, Nothing)
                ' Service below 6002: only the Service record gets a target, requested at 6002,
                ' and all other records keep their values. For example, Service 5900 takes this
                ' branch whatever the client version is.
                If ServiceRecord.CurrentVersion < 6002 Then
                    Dim TempServiceRecord As PackClientComponentRecord = ContentClient.Instance.GetComponentRecordForUpgrade(ServiceRecord.ComponentType, 6002)
                    If TempServiceRecord IsNot Nothing Then
                        ' This lookup finds the same object as ServiceRecord, so the edits land in
                        ' the caller's list.
                        Dim TempClientAppRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(o) o.ComponentType = ComponentType.Service)
                        TempClientAppRecord.AvailableVersion = TempServiceRecord.Version
                        TempClientAppRecord.ComponentGuid = TempServiceRecord.GUID
                        TempClientAppRecord.FileHash = TempServiceRecord.FileHash
                        TempClientAppRecord.ComponentSize = TempServiceRecord.FileSize
                    End If

                    _CallResponse.Result = True
                    Exit Sub
                ElseIf ServiceRecord.CurrentVersion >= 6002 AndAlso ServiceRecord.CurrentVersion < 6005 Then
                    ' Service from 6002 to 6004: Service, client app and token provider are each
                    ' requested at their own fixed target (6005, 6014 and 6012). A Nothing reply
                    ' leaves that record unchanged. For example, Service 6003 makes all three
                    ' lookups.
                    Dim TempRecord As PackClientComponentRecord = Nothing
                    TempRecord = ContentClient.Instance.GetComponentRecordForUpgrade(ServiceRecord.ComponentType, 6005)
                    If TempRecord IsNot Nothing Then
                        Dim TempClientAppRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(o) o.ComponentType = ComponentType.Service)
                        TempClientAppRecord.AvailableVersion = TempRecord.Version
                        TempClientAppRecord.ComponentGuid = TempRecord.GUID
                        TempClientAppRecord.FileHash = TempRecord.FileHash
                        TempClientAppRecord.ComponentSize = TempRecord.FileSize
                    End If

                    TempRecord = ContentClient.Instance.GetComponentRecordForUpgrade(ClientRecord.ComponentType, 6014)
                    If TempRecord IsNot Nothing Then
                        Dim TempClientAppRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(o) o.ComponentType = ComponentType.ClientApp)
                        TempClientAppRecord.AvailableVersion = TempRecord.Version
                        TempClientAppRecord.ComponentGuid = TempRecord.GUID
                        TempClientAppRecord.FileHash = TempRecord.FileHash
                        TempClientAppRecord.ComponentSize = TempRecord.FileSize
                    End If

                    TempRecord = ContentClient.Instance.GetComponentRecordForUpgrade(TokenRecord.ComponentType, 6012)
                    If TempRecord IsNot Nothing Then
                        Dim TempClientAppRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(o) o.ComponentType = ComponentType.TokenProvider)
                        TempClientAppRecord.AvailableVersion = TempRecord.Version
                        TempClientAppRecord.ComponentGuid = TempRecord.GUID
                        TempClientAppRecord.FileHash = TempRecord.FileHash
                        TempClientAppRecord.ComponentSize = TempRecord.FileSize

                    End If
                    _CallResponse.Result = True
                    Exit Sub
                ElseIf ServiceRecord.CurrentVersion >= 6005 AndAlso ClientRecord.CurrentVersion < 6006 Then
                    ' Reached when Service is 6005 or higher and the client app is below 6006, for
                    ' example Service 6005 with client 6004. Every record is visited in list
                    ' order.
                    For Counter As Integer = 0 To UpgradeTaskRecords.Count - 1
                        Select Case UpgradeTaskRecords(Counter).ComponentType
                            ' Component types 5 to 8 get AvailableVersion set to their
                            ' CurrentVersion with no server lookup, and their GUID, hash and size
                            ' stay as they were.
                            Case 5, 6, 7, 8
                                UpgradeTaskRecords(Counter).AvailableVersion = UpgradeTaskRecords(Counter).CurrentVersion
                            Case Else
                                ' Every other type is looked up with 0 as the requested version
                                ' instead of a fixed target.
                                Dim TempClientRecord As PackClientComponentRecord = ContentClient.Instance.GetComponentRecordForUpgrade(UpgradeTaskRecords(Counter).ComponentType, 0)
                                If TempClientRecord IsNot Nothing Then
                                    UpgradeTaskRecords(Counter).AvailableVersion = TempClientRecord.Version
                                    UpgradeTaskRecords(Counter).ComponentGuid = TempClientRecord.GUID
                                    UpgradeTaskRecords(Counter).FileHash = TempClientRecord.FileHash
                                    UpgradeTaskRecords(Counter).ComponentSize = TempClientRecord.FileSize
                                End If
                        End Select
                    Next
                    _CallResponse.Result = True
                    Exit Sub
                ElseIf ServiceRecord.CurrentVersion = 6005 AndAlso ClientRecord.CurrentVersion >= 6006 AndAlso ClientRecord.CurrentVersion <= 6024 Then
                    Dim TempChangeToRecord As PackClientComponentRecord = ContentClient.Instance.GetComponentRecordForUpgrade(ServiceRecord.ComponentType, 6006)
                    If TempChangeToRecord IsNot Nothing Then
                        Dim TempClientAppRecord As DataEntities.UpgradeTaskRecord = UpgradeTaskRecords.Find(Function(o) o.ComponentType = ComponentType.Service)
                        TempClientAppRecord.AvailableVersion = TempChangeToRecord.Version
                        TempClientAppRecord.ComponentGuid = TempChangeToRecord.GUID
                        TempClientAppRecord.FileHash = TempChangeToRecord.FileHash
                        TempClientAppRecord.ComponentSize = TempChangeToRecord.FileSize
                    End If

                    _CallResponse.Result = True
                    Exit Sub
                Else
                    ' Covers the remaining cases, such as Service above 6005 with client 6006 or
                    ' newer, or Service 6005 with client above 6024. Every record, including types
                    ' 5 to 8, is looked up with 0 as the requested version.
                    For Counter As Integer = 0 To UpgradeTaskRecords.Count - 1
                        Dim TempRecord As PackClientComponentRecord = ContentClient.Instance.GetComponentRecordForUpgrade(UpgradeTaskRecords(Counter).ComponentType, 0)
                        If TempRecord IsNot Nothing Then
                            UpgradeTaskRecords(Counter).AvailableVersion = TempRecord.Version
                            UpgradeTaskRecords(Counter).ComponentGuid = TempRecord.GUID
                            UpgradeTaskRecords(Counter).FileHash = TempRecord.FileHash
                            UpgradeTaskRecords(Counter).ComponentSize = TempRecord.FileSize
                        End If
                    Next
                    _CallResponse.Result = True
                    Exit Sub
                End If
            End Using
        Catch ex As Exception
            ' A failed lookup or a missing record ends here. Records updated before the failure
            ' keep their new values in the caller's list.
            Helpers.LogExceptions(ex.Message, "CheckForUpdates", 6)
            _CallResponse.Description = ex.Message
            _CallResponse.Result = False
        End Try
    End Sub

    ''' <summary>
    ''' Makes no checks, so a Nothing record list only shows up as an exception caught inside
    ''' Process.
    ''' </summary>
    Protected Overrides Sub Validate()

    End Sub
End Class

''' <summary>
''' Builds one EntitySettings for the caller's company from four settings. EntitySettings stays
''' Nothing unless Process succeeds.
''' </summary>
Friend Class PGetEntityLocalSettings
    Inherits BaseProcess

    Private _ClientInfo As ClickToShip.Lib.BusinessEntities.ClientInfo = Nothing
    Private _EntitySettings As ClickToShip.Lib.BusinessEntities.EntitySettings = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

    Friend ReadOnly Property EntitySettings As ClickToShip.Lib.BusinessEntities.EntitySettings
        Get
            Return _EntitySettings
        End Get
    End Property

    Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

    Friend Sub New(ClientInfo As ClickToShip.Lib.BusinessEntities.ClientInfo)
        _ClientInfo = ClientInfo
    End Sub

    Private Sub New()

    End Sub

    Protected Overrides Sub Process()
        _CallResponse = New Common.Contracts.CallResponse
        Try
            Dim ExpDimFactor As Integer
            Dim DomDimFactor As Integer
            Dim CutoffTime As String = String.Empty
            Dim DefaultWeightUnit As String = String.Empty
            Dim Entity As DbModels.SysData.SysCompany = Nothing
            ' The DAL is disposed right after loading the company, and only Entity.Id is used
            ' afterwards. If Entity comes back Nothing, reading Entity.Id below throws and the
            ' Catch reports it.
            Using DAL As New DAL
                Entity = DAL.GetEntity(_ClientInfo.Entity)
            End Using
            Using SettingsServiceClient As New CoreClient(Of AlbeRel.Alerting.Contracts.ISettingService)(GetType(AlbeRel.Alerting.Contracts.ISettingService).FullName, Nothing, Nothing)
                ' Both dimensional factors go through Convert.ToInt32, so a null value becomes 0
                ' and non-numeric text throws FormatException, which the Catch handles.
                ExpDimFactor = Convert.ToInt32(SettingsServiceClient.Instance.GetSetting(SystemSettingTypes.PublicWebSite, Entity.Id, SystemSettings.DimentionalFactor, True))
                DomDimFactor = Convert.ToInt32(SettingsServiceClient.Instance.GetSetting(SystemSettingTypes.PublicWebSite, Entity.Id, SystemSettings.DomesticDimensionalFactor, True))
                ' Cutoff time and setting 12 are kept as text through ToString, so a Nothing
                ' result here throws instead of giving an empty string.
                CutoffTime = SettingsServiceClient.Instance.GetSetting(SystemSettingTypes.PublicWebSite, Entity.Id, SystemSettings.CutOffTime, True).ToString
                DefaultWeightUnit = SettingsServiceClient.Instance.GetSetting(SystemSettingTypes.PublicWebSite, Entity.Id, 12, True).ToString
            End Using
            ' The object is built only after all four reads succeed, so a partly filled
            ' EntitySettings is never exposed.
            _EntitySettings = New ClickToShip.Lib.BusinessEntities.EntitySettings With {
                .ExpDimensionalFactor = ExpDimFactor,
                .DomDimensionalFactor = DomDimFactor,
                .CutoffTime = CutoffTime,
                .DefaultWeightUnit = DefaultWeightUnit
            }
            _CallResponse.Result = True
            _CallResponse.Description = String.Empty
        Catch ex As Exception
            ' Result and Description carry the failure back to the caller, and the log entry is
            ' tagged with the operation name.
            Helpers.LogExceptions(ex.Message, "GetEntityLocalSettings", 6)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Makes no checks; a Nothing ClientInfo fails at _ClientInfo.Entity inside Process and is
    ''' reported through CallResponse.
    ''' </summary>
    Protected Overrides Sub Validate()

    End Sub

End Class
