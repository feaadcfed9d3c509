' Looks up corrections that map an invalid city name to a valid one for a country, and fetches
' city-variation data from the remote service. GetOne checks a shared in-memory list first, then
' falls back to GetCityCorrectionRecord. It adds each database hit to that list. Save, Delete and
' BulkInsert write straight to the database and never touch the list, so a record cached earlier
' stays in use for the life of the process. The two proxy methods turn a failed CallResponse into
' a ValidationException that carries the response description.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.ClientApps.ClickToShip.Lib.Proxy

Namespace Services
    Public Class CityCorrectionService

        ''' <summary>
        ''' Shared by every caller in the process. It is only read through the property below, which
        ''' creates the list on first use, so readers never see Nothing. Nothing in this class
        ''' removes entries from it.
        ''' </summary>
        Private Shared _CachedCityCorrectionRecords As List(Of CityCorrection) = Nothing
        Private Shared ReadOnly Property CachedCityCorrectionRecords As List(Of CityCorrection)
            Get
                If _CachedCityCorrectionRecords Is Nothing Then
                    _CachedCityCorrectionRecords = New List(Of CityCorrection)
                End If
                Return _CachedCityCorrectionRecords
            End Get
        End Property

        ''' <summary>
        ''' Search order: cached QuadetroDefined, cached UserDefined, database UserDefined, then
        ''' database QuadetroDefined. Only hits are cached, so each miss queries the database twice.
        ''' </summary>
        Public Shared Function GetOne(CountryCode As String, InvalidCityName As String) As CityCorrection
            ' Cached QuadetroDefined rows win over cached UserDefined rows, while the database
            ' fallback below tries UserDefined first. For example, if both types exist for one
            ' country and name, the first call returns and caches the UserDefined row, and later
            ' calls return that same cached row.
            Dim CityCorrectionRecord As CityCorrection = CachedCityCorrectionRecords.FirstOrDefault(Function(o) o.CountryCode = CountryCode AndAlso o.InvalidCityName = InvalidCityName AndAlso o.Type = CityCorrectionType.QuadetroDefined)
            If CityCorrectionRecord IsNot Nothing Then
                Return CityCorrectionRecord
            Else
                CityCorrectionRecord = CachedCityCorrectionRecords.FirstOrDefault(Function(o) o.CountryCode = CountryCode AndAlso o.InvalidCityName = InvalidCityName AndAlso o.Type = CityCorrectionType.UserDefined)
                If CityCorrectionRecord IsNot Nothing Then
                    Return CityCorrectionRecord
                Else
                    ' Each database lookup opens its own connection, and only the record returned
                    ' is added to the cache.
                    CityCorrectionRecord = GetCityCorrectionRecord(CountryCode, InvalidCityName, CityCorrectionType.UserDefined)
                    If CityCorrectionRecord IsNot Nothing Then
                        CachedCityCorrectionRecords.Add(CityCorrectionRecord)
                        Return CityCorrectionRecord
                    Else
                        CityCorrectionRecord = GetCityCorrectionRecord(CountryCode, InvalidCityName, CityCorrectionType.QuadetroDefined)
                        If CityCorrectionRecord IsNot Nothing Then
                            CachedCityCorrectionRecords.Add(CityCorrectionRecord)
                            Return CityCorrectionRecord
                        Else
                            Return Nothing
                        End If
                    End If
                End If
            End If
        End Function

        ''' <summary>
        ''' Adds one UserDefined row per input unless an identical UserDefined row already exists.
        ''' Only CountryCode, InvalidCityName and ValidCityName are copied. The input's own Type and
        ''' any other fields are ignored.
        ''' </summary>
        Public Shared Sub Save(Cities As List(Of CityCorrection))
            Using oData As New DBMain(False)
                For Each City As CityCorrection In Cities
                    Dim SearchOptions As New SearchOptions
                    SearchOptions.FilterOptions.Add(New FilterByOptions("CountryCode", FilterByOptions.FilterOperatorOptions.EqualsTo, City.CountryCode))
                    SearchOptions.FilterOptions.Add(New FilterByOptions("InvalidCityName", FilterByOptions.FilterOperatorOptions.EqualsTo, City.InvalidCityName))
                    ' ValidCityName is part of the duplicate check. Saving a different valid name
                    ' for an invalid name that is already stored therefore adds a second row, and
                    ' GetOne returns whichever row the database yields first.
                    SearchOptions.FilterOptions.Add(New FilterByOptions("ValidCityName", FilterByOptions.FilterOperatorOptions.EqualsTo, City.ValidCityName))
                    ' The Type filter compares against the enum's integer value.
                    SearchOptions.FilterOptions.Add(New FilterByOptions("Type", FilterByOptions.FilterOperatorOptions.EqualsTo, CInt(CityCorrectionType.UserDefined)))
                    If oData.DB.SelectAll(Of CityCorrection)(SearchOptions).FirstOrDefault() Is Nothing Then
                        Dim NewCity As New CityCorrection
                        NewCity.CountryCode = City.CountryCode
                        NewCity.InvalidCityName = City.InvalidCityName
                        NewCity.ValidCityName = City.ValidCityName
                        NewCity.Type = CityCorrectionType.UserDefined
                        oData.DB.Add(NewCity)
                    End If
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Removes every row that matches the caller's filters. Matching records already in the
        ''' shared cache are not evicted, so GetOne can still return them.
        ''' </summary>
        Public Shared Sub Delete(SearchOptions As SearchOptions)
            Using oData As New DBMain(False)
                oData.DB.DeleteAll(Of CityCorrection)(SearchOptions)
            End Using
        End Sub

        ''' <summary>
        ''' Adds the records as given, with their Type included, then stamps the last refresh
        ''' through the same oData. This keeps the rows and the stamp under the one
        ''' CompleteTransaction call. If any Add throws, that call is not reached.
        ''' </summary>
        Public Shared Sub BulkInsert(Cities As List(Of CityCorrection))
            Using oData As New DBMain(True)
                For Each City As CityCorrection In Cities
                    oData.DB.Add(City)
                Next
                SettingsService.UpdateLastCitiesCorrectionRefresh(oData)
                oData.DB.CompleteTransaction()
            End Using
        End Sub

        ''' <summary>
        ''' When the call succeeds, AdditionalData is parsed as the count. For example, "1500" gives
        ''' 1500, while an empty or non-numeric value such as "abc" gives 0 instead of an error.
        ''' </summary>
        Public Shared Function GetCitiesVariationsCount() As Integer
            Dim CallResponse As CallResponse = Nothing
            Dim CitiesCount As Integer = 0

            Using oProxy As New Proxy.Client
                CallResponse = oProxy.GetCitiesVariationsCount(SettingsService.GetClientInfo(False))
                If CallResponse.Result = True Then
                    If String.IsNullOrEmpty(CallResponse.AdditionalData) = False Then
                        Dim ResultCitiesCount As Integer = 0
                        If Integer.TryParse(CallResponse.AdditionalData, ResultCitiesCount) Then
                            CitiesCount = ResultCitiesCount
                        End If
                    End If
                Else
                    Throw New ValidationException(CallResponse.Description)
                End If
            End Using

            Return CitiesCount
        End Function

        ''' <summary>
        ''' Skip and Take are passed through unchanged for paging. The list handed to the proxy call
        ''' is the one returned.
        ''' </summary>
        Public Shared Function GetCitiesVariations(Skip As Integer, Take As Integer) As List(Of CityVariation)
            Dim CallResponse As CallResponse = Nothing
            Dim CitiesVariations As New List(Of CityVariation)

            Using oProxy As New Proxy.Client
                CallResponse = oProxy.GetCitiesVariations(SettingsService.GetClientInfo(False), Skip, Take, CitiesVariations)
                If CallResponse.Result = False Then
                    Throw New ValidationException(CallResponse.Description)
                End If
            End Using

            Return CitiesVariations
        End Function

        ''' <summary>
        ''' Returns the first row the database yields for this country, name and type, or Nothing
        ''' when no row matches.
        ''' </summary>
        Private Shared Function GetCityCorrectionRecord(CountryCode As String, InvalidCityName As String, Type As CityCorrectionType) As CityCorrection
            Using oData As New DBMain(False)
                Dim SearchOptions As New SearchOptions
                SearchOptions.FilterOptions.Add(New FilterByOptions("CountryCode", FilterByOptions.FilterOperatorOptions.EqualsTo, CountryCode))
                SearchOptions.FilterOptions.Add(New FilterByOptions("InvalidCityName", FilterByOptions.FilterOperatorOptions.EqualsTo, InvalidCityName))
                SearchOptions.FilterOptions.Add(New FilterByOptions("Type", FilterByOptions.FilterOperatorOptions.EqualsTo, CInt(Type)))
                Return oData.DB.SelectAll(Of CityCorrection)(SearchOptions).FirstOrDefault()
            End Using
        End Function

    End Class
End Namespace
