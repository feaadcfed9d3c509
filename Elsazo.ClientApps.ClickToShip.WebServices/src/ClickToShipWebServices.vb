' Two BaseProcess subclasses: one collects the cities marked non-serviceable for a set of
' countries, and the other validates a pickup request and then logs it with its waybills.
' PGetNonServiceableCities queries the collection service once per country and maps each result
' into a CollectionsInvalidCitiesRecord. PSubmitPickupRequest checks the client version and works
' out the origin-entity flag from a customer setting. It converts the pickup and waybills, runs
' ValidateDateAndTimes and only then calls LogPickupRequestClientInfo. Both classes catch every
' exception in Process, log it, and report the outcome through their CallResponse property.
Imports System.Net.Http
Imports System.Web.Http
Imports System.Net.Http.Formatting
Imports System.ServiceModel
Imports System.ConfigurationManager
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.Linq

Imports Elsazo.Core.ClientProxy
Imports Elsazo.Core.Client
Imports Elsazo.Core
Imports Elsazo.DbModels
Imports Elsazo.DbModels.SysData
Imports Elsazo.DbModels.EF6

Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.Alerting.Contracts
Imports Elsazo.AlbeRel.Dispatch.Contracts
Imports Elsazo.AlbeRel.Core
Imports Elsazo.AlbeRel.PackCentral.Contracts

Imports Elsazo.AlbeRel.ExpAcc.Contracts
Imports Elsazo.AlbeRel.ExpAcc.Enums

Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.DbTypes
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Collections
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Reach.Services.Contracts
Imports System.ServiceModel.Channels

#Region "PGetNonServiceableCities"
''' <summary>
''' Builds a list of non-serviceable city records for each requested country code and exposes it
''' with a success or failure response.
''' </summary>
Friend Class PGetNonServiceableCities
    Inherits BaseProcess

    ''' <summary>
    ''' Stays Nothing until Process runs; each run replaces it with a new response object.
    ''' </summary>
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing
    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

    ''' <summary>
    ''' When this list is Nothing, Process adds no records but still reports success.
    ''' </summary>
    Private _CountryCodeList As List(Of String) = Nothing
    Private _InvalidCitiesCollection As List(Of CollectionsInvalidCitiesRecord) = Nothing
    Private _ClientInfo As ClientInfo = Nothing
    ''' <summary>
    ''' Process rebuilds this as an empty list at the start of each run, so it holds only that run's
    ''' results.
    ''' </summary>
    Friend ReadOnly Property InvalidCitiesCollection() As List(Of CollectionsInvalidCitiesRecord)
        Get
            Return _InvalidCitiesCollection
        End Get
    End Property

    ''' <summary>
    ''' A country code that appears twice is queried twice, and its cities are added twice.
    ''' </summary>
    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal CountryCodeList As List(Of String))
        _CountryCodeList = CountryCodeList
        _ClientInfo = ClientInfo
    End Sub

    ''' <summary>
    ''' Because this constructor is private, instances can only be created through the constructor
    ''' above.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' For each country, builds one SearchCondition that filters on that country code and on
    ''' Serviceable equal to False, orders by CountryCode, and maps each returned model into a
    ''' record. An exception stops the loop, and records already added for earlier countries stay in
    ''' the collection.
    ''' </summary>
    Protected Overrides Sub Process()
        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Dim ResultTuple As Tuple(Of IEnumerable(Of Elsazo.AlbeRel.Dispatch.CollectionInvalidCityModel), Integer) = Nothing
        _InvalidCitiesCollection = New List(Of CollectionsInvalidCitiesRecord)
        Try
            If _CountryCodeList IsNot Nothing Then
                For Each countryCode As String In _CountryCodeList
                    Dim query As New Elsazo.Core.SearchQuery
                    Dim condition As New Elsazo.Core.SearchCondition
                    Dim orders As New List(Of Elsazo.Core.OrderByOptions)
                    orders.Add(New Elsazo.Core.OrderByOptions("CountryCode", Elsazo.Core.OrderByOptions.Order.Ascending))
                    Dim filter As Elsazo.Core.FilterByOptions = New Elsazo.Core.FilterByOptions("CountryCode", FilterByOptions.FilterOperatorOptions.EqualsTo, countryCode)
                    condition.Criteria.Add(filter)

                    filter = New Elsazo.Core.FilterByOptions("Serviceable", FilterByOptions.FilterOperatorOptions.EqualsTo, False)
                    condition.Criteria.Add(filter)

                    query.Conditions.Add(condition)

                    ' A client is opened and disposed inside the loop, so each country costs its
                    ' own service call.
                    Using client1 As New CoreClient(Of ICollectionServiceCalls)(GetType(ICollectionService).FullName, Nothing, Nothing)
                        ResultTuple = client1.Instance.SearchCollectionInvalidCities(query, orders, 0, 0)
                        ' Only the enumerable in Item1 is read; the Integer in Item2 is not used.
                        For Each resultEntity As Elsazo.AlbeRel.Dispatch.CollectionInvalidCityModel In ResultTuple.Item1
                            Dim record As New CollectionsInvalidCitiesRecord
                            record.CountryCode = resultEntity.CountryCode
                            ' Active takes the returned Serviceable value rather than a fixed
                            ' value.
                            record.Active = resultEntity.Serviceable
                            record.City = resultEntity.Name
                            ' TS is the UTC time when the record was mapped, not a value from the
                            ' service.
                            record.TS = DateTime.UtcNow
                            _InvalidCitiesCollection.Add(record)
                        Next
                    End Using
                Next

            End If
            _CallResponse.Result = True
            _CallResponse.Description = String.Empty
        Catch ex As Exception
            ' The message goes both to the log and to Description, so the caller sees the
            ' exception text.
            Helpers.LogExceptions(ex.Message, "SearchNonServiceableCities", 6)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    Protected Overrides Sub Validate()

    End Sub

End Class
#End Region

#Region "PSubmitPickupRequest"
''' <summary>
''' Validates a pickup request against the origin entity's calendar, hours, cut-off and lead time,
''' then logs it with its waybills through the client service.
''' </summary>
Friend Class PSubmitPickupRequest
    Inherits BaseProcess

    Private _ClientInfo As ClientInfo = Nothing
    Private _PickupRequestRecord As PickupRecord = Nothing
    Private _VehicleType As String = String.Empty
    Private _WaybillRecords As List(Of WaybillRecord) = Nothing
    ''' <summary>
    ''' A failed validation sets Result to False and puts the numeric PickupValidationResult, as
    ''' text, in AdditionalData. Description is not touched on that path.
    ''' </summary>
    Private _CallResponse As New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal PickupRequestRecord As PickupRecord, ByVal VehicleType As String, ByVal WaybillRecords As List(Of WaybillRecord))
        _ClientInfo = ClientInfo
        _PickupRequestRecord = PickupRequestRecord
        _VehicleType = VehicleType
        _WaybillRecords = WaybillRecords
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: version check, client info log, registration lookup,
    ''' origin-entity flag, record conversion, date and time validation, then the pickup log. A
    ''' validation failure returns before LogPickupRequestClientInfo is called.
    ''' </summary>
    Protected Overrides Sub Process()

        Dim callResponsePack As Elsazo.Core.CallResponse = Nothing

        Dim packPickupRecord As New PackPickupRecord
        Dim packWaybillRecords As New List(Of PackWaybillRecord)
        Dim useAccountEntityAsOriginEntity As Boolean = False

        Try

            ' A failed version check throws, so the catch below puts the upgrade message in
            ' Description and sets Result to False.
            If Helpers.ValidateVersion(_ClientInfo) Then

#Region "Log Pickup"

                Helpers.LogClientInfo(_ClientInfo, ClientInfoActivity.LogPickupRequest)

                Using client As New CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)
                    ' When no registration comes back, the flag stays False and the conversion and
                    ' logging still go ahead.
                    Dim pRegistration As PackRegistrationRecord = client.Instance.GetPackRegistration(_ClientInfo.RegistrationGuid)

                    If pRegistration IsNot Nothing Then
                        ' The customer setting is read only for a positive customer id. useAccountEntityAsOriginEntity
                        ' stays False when the registration or setting is missing, or when the
                        ' value does not parse as a Boolean.
                        If pRegistration.Regs_CRMCustID > 0 Then
                            Using fclient As New CoreClient(Of Elsazo.AlbeRel.Core.Contracts.ISettingService)(GetType(Elsazo.AlbeRel.Core.Contracts.ISettingService).FullName, Nothing, Nothing)
                                Dim setting As Elsazo.AlbeRel.Core.Contracts.SystemCustomerSettingRecord = fclient.Instance.GetCustomerSetting(SystemCustomerSettingTypes.PackCentralWS, _ClientInfo.Entity, pRegistration.Regs_CRMCustID, 12, False)
                                Dim boolValue As Boolean = False
                                If setting IsNot Nothing Then
                                    If Boolean.TryParse(setting.Value, boolValue) = True Then
                                        useAccountEntityAsOriginEntity = boolValue
                                    End If
                                End If
                            End Using
                        End If
                    End If

                    ' The flag is passed into the conversion. The first converted waybill's
                    ' Origin_Entity then becomes the entity that every date and time check is made
                    ' against.
                    packWaybillRecords = Helpers.ConvertToCentralWaybillRecord(useAccountEntityAsOriginEntity, _ClientInfo.Entity, _WaybillRecords, _ClientInfo.ApplicationVersion, _ClientInfo.RegistrationGuid)
                    packPickupRecord = Helpers.ConvertToCentralPickupRequest(_PickupRequestRecord, _VehicleType)

                    Dim validationResult As PickupValidationResult = PickupValidationResult.Valid
                    ' An empty waybill list makes First throw, and the catch reports that
                    ' exception with Result False.
                    validationResult = ValidateDateAndTimes(packWaybillRecords.First.Origin_Entity,
                                                            _PickupRequestRecord.Pickup_Date,
                                                            _PickupRequestRecord.Pickup_Time,
                                                            _PickupRequestRecord.Closure_Time,
                                                            _PickupRequestRecord.Pickup_Country,
                                                            _PickupRequestRecord.Pickup_City,
                                                            _PickupRequestRecord.Pickup_State,
                                                            _PickupRequestRecord.Pickup_Zip)

                    If validationResult <> PickupValidationResult.Valid Then
                        _CallResponse.Result = False
                        ' The enum is turned into its integer and then into text, so the caller
                        ' has to map the number back to a PickupValidationResult.
                        _CallResponse.AdditionalData = CInt(validationResult).ToString
                        Exit Sub
                    End If

                    callResponsePack = client.Instance.LogPickupRequestClientInfo(_ClientInfo.RegistrationGuid,
                                                                                  _ClientInfo.Entity,
                                                                                  packPickupRecord,
                                                                                  packWaybillRecords)
                    ' On success, Result and AdditionalData are copied from the service response
                    ' and Description is left as it was.
                    _CallResponse.Result = callResponsePack.Result
                    _CallResponse.AdditionalData = callResponsePack.AdditionalData
                End Using
#End Region
            Else
                Throw New Exception("You need to check for upgrades")
            End If

        Catch ex As Exception
            Helpers.LogExceptions(ex.Message, "LogPickupRequest", 6)
            _CallResponse.Description = ex.Message
            _CallResponse.Result = False
        End Try

    End Sub

    Protected Overrides Sub Validate()

    End Sub
    ''' <summary>
    ''' Runs the checks in a fixed order and returns the first failure found. The order is: past
    ''' date, more than seven days ahead, closing before ready, non-working day, outside business
    ''' hours, after the post code cut-off, and short of the minimum lead time.
    ''' </summary>
    Private Function ValidateDateAndTimes(ByVal Entity As String, ByVal PickupDate As Date, ByVal ReadyTime As Date, ByVal ClosingTime As Date, ByVal CountryCode As String, ByVal City As String, ByVal StateOrProvinceCode As String, ByVal PostCode As String) As PickupValidationResult
        Dim sysCompanyEntity As DbModels.SysData.SysCompany = Nothing
        Dim clientDate As Date = Date.Now
        Dim _PostCodes As List(Of SysPostCode) = Nothing
        ' The entity, its local time and the matching post codes are all loaded before the DAL is
        ' disposed, and every later check works only on these values.
        Using dal As New DAL
            sysCompanyEntity = dal.GetEntity(Entity)
            ' The past-date and lead-time checks use this entity-local time. The seven-day
            ' window check below uses the server's own clock.
            clientDate = dal.GetEntityLocalTime(Date.Now, Entity)
            _PostCodes = dal.GetPostCodes(CountryCode, City, StateOrProvinceCode, PostCode, 100, "EXP", "PDX", "", "PKUP", 0, "", 0, "")
        End Using

        '1. Pickup Date cannot be earlier that the current date
        If PickupDate < clientDate.Date Then
            ' Because clientDate.Date is midnight in the entity's local time, a pickup for today
            ' passes this check.
            Return PickupValidationResult.PickupDateInThePast
        End If

        ' This check uses server midnight seven days ahead. If the server date is a Monday, the
        ' following Monday passes and the Tuesday after it fails.
        If PickupDate > DateTime.Now.AddDays(7).Date Then
            Return PickupValidationResult.PickupDateInTheFuture
        End If

        '2. PickupTime cannot be after ClosingTime
        Dim pickupTime As Date = New Date(PickupDate.Year, PickupDate.Month, PickupDate.Day, ReadyTime.Hour, ReadyTime.Minute, 0)
        ' Only the hour and minute of ReadyTime and ClosingTime are kept, and they are placed on
        ' PickupDate. For example, ready 14:30 with closing 13:00 fails, while equal times pass.
        Dim closingDateTime As Date = New Date(PickupDate.Year, PickupDate.Month, PickupDate.Day, ClosingTime.Hour, ClosingTime.Minute, 0)
        If closingDateTime < pickupTime Then
            Return PickupValidationResult.ClosingDateLessThanPickupDate
        End If

        Dim _EntityWorkingDays As String = sysCompanyEntity.BusinessWeek.WorkingDays
        'E.G. _EntityWorkingDays = "MON,TUE,WED,THU,FRI"
        If String.IsNullOrEmpty(_EntityWorkingDays) = False Then
            ProcessLogger.Debug("_EntityWorkingDays = " + _EntityWorkingDays)
            ' Day names must match exactly and case-sensitively, and entries are not trimmed. With
            ' "MON, TUE" the second entry is " TUE", so a Tuesday pickup is rejected.
            Dim days() As String = _EntityWorkingDays.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
            If days IsNot Nothing AndAlso days.Length > 0 Then
                Dim validDay As Boolean = True
                Select Case PickupDate.DayOfWeek
                    Case DayOfWeek.Sunday
                        validDay = (days.Any(Function(o) o = "SUN"))
                    Case DayOfWeek.Monday
                        validDay = (days.Any(Function(o) o = "MON"))
                    Case DayOfWeek.Tuesday
                        validDay = (days.Any(Function(o) o = "TUE"))
                    Case DayOfWeek.Wednesday
                        validDay = (days.Any(Function(o) o = "WED"))
                    Case DayOfWeek.Thursday
                        validDay = (days.Any(Function(o) o = "THU"))
                    Case DayOfWeek.Friday
                        validDay = (days.Any(Function(o) o = "FRI"))
                    Case DayOfWeek.Saturday
                        validDay = (days.Any(Function(o) o = "SAT"))
                End Select

                If validDay = False Then
                    Return PickupValidationResult.ReadyTimeOutsideEntityBusinessWorkingDays
                End If
            End If
        End If


        '3. PickupTime cannot be outside of operating hours
        Dim _EntityBusinessHours As String = sysCompanyEntity.BusinessWeek.BusinessHours
        ' The expected format is "HH:mm-HH:mm". Only the parts before and after the first hyphen
        ' are used, and a non-numeric hour or minute makes CInt throw.
        If String.IsNullOrEmpty(_EntityBusinessHours) = False Then
            If _EntityBusinessHours.IndexOf("-") <> -1 Then
                Dim firstTime As String = _EntityBusinessHours.Split("-"c)(0)
                Dim lastTime As String = _EntityBusinessHours.Split("-"c)(1)

                If firstTime.IndexOf(":") <> -1 AndAlso _
                   lastTime.IndexOf(":") <> -1 Then
                    Dim businessHoursStart As Date = New Date(PickupDate.Year, PickupDate.Month, PickupDate.Day, CInt(firstTime.Split(":"c)(0)), CInt(firstTime.Split(":"c)(1)), 0)
                    Dim businessHoursEnd As Date = New Date(PickupDate.Year, PickupDate.Month, PickupDate.Day, CInt(lastTime.Split(":"c)(0)), CInt(lastTime.Split(":"c)(1)), 0)

                    ' Both ends of the range are excluded. With "08:00-17:00", a ready time of
                    ' 08:00 or 17:00 fails, while 08:01 and 16:59 pass.
                    If pickupTime <= businessHoursStart OrElse _
                       pickupTime >= businessHoursEnd Then
                        Return PickupValidationResult.ReadyTimeOutsideEntityBusinessHours
                    End If
                End If
            End If
        End If

        '4. PickupTime cannot be after the Cut Off Time of the pickup post code
        Dim _CutOffTime As String = String.Empty
        If _PostCodes IsNot Nothing AndAlso _PostCodes.Count > 0 Then
            ' Records from other countries are dropped first. If none remain, no cut-off is found
            ' and check 4 is skipped.
            _PostCodes = _PostCodes.Where(Function(Record) Record.CountryCode = CountryCode).ToList
        End If
        If _PostCodes IsNot Nothing AndAlso _
           _PostCodes.Count > 0 Then
            ' The cut-off comes only from the first remaining post code and that record's first
            ' service offering.
            Dim Record As SysPostCode = _PostCodes.First
            If Record.ServiceOfferings IsNot Nothing AndAlso _
               Record.ServiceOfferings.Count > 0 Then
                _CutOffTime = Record.ServiceOfferings.First.CutOffTime
            End If
        End If

        Dim minDate As Date? = Nothing
        If String.IsNullOrEmpty(_CutOffTime) = False AndAlso _
           _CutOffTime.IndexOf(":") <> -1 Then
            ' The cut-off is placed on PickupDate. With "16:00", a ready time of 16:00 passes and
            ' 16:01 fails.
            minDate = New Date(PickupDate.Year, PickupDate.Month, PickupDate.Day, Convert.ToInt32(_CutOffTime.Split(":"c)(0)), Convert.ToInt32(_CutOffTime.Split(":"c)(1)), 0)
        End If

        If minDate.HasValue Then
            If pickupTime > minDate Then
                Return PickupValidationResult.ReadyTimeGreaterThanCutOffTime
            End If
        End If

        '5. PickupTime must be at least the configured number of minutes after the current time at origin
        Dim currentClientDate As String = Nothing
        Using settingClient As New CoreClient(Of Elsazo.AlbeRel.Alerting.Contracts.ISettingService)(GetType(Elsazo.AlbeRel.Alerting.Contracts.ISettingService).FullName, Nothing, Nothing)
            ' The returned value is used as a number of minutes below; if it is empty, the
            ' lead-time check is skipped.
            currentClientDate = CStr(settingClient.Instance.GetSetting(SystemSettingTypes.PublicWebSite, CStr(sysCompanyEntity.Id), 164, True))
        End Using
        If String.IsNullOrEmpty(currentClientDate) = False Then
            ' DateDiff with "n" counts whole minutes from the entity's local now to the ready
            ' time. For example, local 10:00, ready 10:45 and a setting of 60 give 45, which is
            ' less than 60, so the request is rejected. A non-numeric setting makes Convert throw.
            If DateDiff("n", clientDate, pickupTime) < Convert.ToInt32(currentClientDate) Then
                Return PickupValidationResult.ReadyTimeEarlierThanMinimumLeadTime
            End If
        End If

        ' Reached only when no check returned a failure; missing working days, business hours,
        ' cut-off or lead-time values each skip their own check.
        Return PickupValidationResult.Valid
    End Function

End Class
#End Region
