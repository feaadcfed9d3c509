' Address lookup helpers for shipping. They split a postcode into a letter prefix and a numeric
' part, query a region database for cities and postcode ranges, and check a city against an
' invalid-cities table. They also resolve countries and addresses through processor objects,
' keeping the results in process-wide caches. A country code is first turned into a CountryRecord,
' through LookupListsService or PResolveCountry, and its RegionFile picks the region database that
' is opened. GetPostCodesList feeds the output of GetPrefixPostCode into SQL filters, then hands
' the reader to PopulatePostCodesQuery to build PostCodeQuery items. ResolveAddress and
' ResolveCountry each use one of two shared Hashtables, keyed by Base64-encoded JSON of their
' inputs.
Option Strict Off
Option Explicit On
Imports Z.ExtensionMethods
Imports VistaDB.Provider
Imports VistaDB
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports System.Runtime.Serialization.DataContractSerializer
Imports System.Runtime.Serialization.Json.DataContractJsonSerializer
Imports Elsazo.ClientApps.Lib.Framework

Namespace Services
    Public Class AddressService

        ''' <summary>
        ''' Cache of ResolveAddress results, created on first access and shared by every caller in
        ''' the process; nothing in this class removes entries.
        ''' </summary>
        Friend Shared ReadOnly Property CachedAddressResolvingResults As Hashtable
            Get
                If _CachedAddressResolvingResults Is Nothing Then
                    _CachedAddressResolvingResults = New Hashtable
                End If
                Return _CachedAddressResolvingResults
            End Get
        End Property
        Private Shared _CachedAddressResolvingResults As Hashtable

        ''' <summary>
        ''' Cache of ResolveCountry results, created on first access; values are wrappers, so a
        ''' stored Nothing record still counts as a cache hit.
        ''' </summary>
        Friend Shared ReadOnly Property CachedCountryResolvingResults As Hashtable
            Get
                If _CachedCountryResolvingResults Is Nothing Then
                    _CachedCountryResolvingResults = New Hashtable
                End If
                Return _CachedCountryResolvingResults
            End Get
        End Property
        Private Shared _CachedCountryResolvingResults As Hashtable

        ''' <summary>
        ''' Splits the part of a postcode before its first space or dash into a text prefix and a
        ''' number. PrefixNumber starts at -1, meaning no number, and stays there for an empty
        ''' input. Example with PrefixLength 0: "AB123" has no separator, so the whole code is
        ''' scanned and the result is PrefixString "AB" and PrefixNumber 123.
        ''' </summary>
        Public Shared Function GetPrefixPostCode(ByVal PostCode As String, Optional ByVal PrefixLength As Integer = 0) As AddressPrefixPostCodeSections
            Dim StrLen As Long
            Dim i As Integer
            Dim k As Integer
            Dim SingleCode As String

            Dim PostCodeSections As New AddressPrefixPostCodeSections
            PostCodeSections.PrefixNumber = -1

            StrLen = Len(PostCode)
            SingleCode = ""
            If StrLen > 0 Then

                ' SingleCode ends up as the text up to and including the first space or dash, or
                ' the whole code when neither occurs; the Case Else value is overwritten if a
                ' separator is found later.
                For i = 1 To CInt(StrLen)
                    Select Case Mid(PostCode, i, 1)
                        Case " "
                            SingleCode = Mid(PostCode, 1, i)
                            Exit For
                        Case "-"
                            SingleCode = Mid(PostCode, 1, i)
                            Exit For
                        Case Else
                            SingleCode = PostCode
                    End Select
                Next
                ' A fixed PrefixLength applies only when it is shorter than the full postcode;
                ' otherwise both fields keep their defaults.
                If PrefixLength <> 0 Then
                    If PrefixLength < StrLen Then
                        PostCodeSections.PrefixString = Mid(SingleCode, 1, PrefixLength)
                        ' The rest of the section after the fixed prefix is stored only if it is
                        ' numeric as a whole; the string-to-number conversion relies on Option
                        ' Strict Off.
                        If IsNumeric(Mid(SingleCode, PrefixLength + 1)) Then PostCodeSections.PrefixNumber = Mid(SingleCode, PrefixLength + 1)
                    End If
                Else
                    ' Grows the prefix one character at a time until the first digit. If the code
                    ' starts with a digit, PrefixString is never assigned. When the loop ends, i
                    ' is the position of that first digit, or Len + 1 if there is none.
                    For i = 1 To Len(SingleCode)
                        If IsNumeric(Mid(SingleCode, i, 1)) Then Exit For
                        PostCodeSections.PrefixString = Mid(SingleCode, 1, i)
                    Next i
                    ' Extends a substring from position i while it stays numeric, so PrefixNumber
                    ' holds the longest numeric run that directly follows the prefix.
                    For k = 1 To Len(SingleCode) - i + 1
                        If IsNumeric(Mid(SingleCode, i, k)) = False Then Exit For
                        PostCodeSections.PrefixNumber = Mid(SingleCode, i, k)
                    Next
                End If

            End If

            Return PostCodeSections
        End Function

        Public Shared Sub ResolvePostCode(ByVal CountryCode As String, ByVal PostCode As String, Optional ByRef CityName As String = "",
            Optional ByRef StateName As String = "", Optional ByRef PostCodes As List(Of PostCodeQuery) = Nothing)

            ' PResolvePostCode does the lookup; the city, state and postcode list come back to the
            ' caller through the ByRef parameters.
            Using P As New PResolvePostCode
                P.PostCode = PostCode
                P.CountryCode = CountryCode
                ' The caller's list is passed in and then replaced with whatever the processor
                ' holds after Execute.
                P.PostCodes = PostCodes
                P.Execute()
                CityName = P.CityName
                StateName = P.StateName
                PostCodes = P.PostCodes
            End Using

        End Sub

        ''' <summary>
        ''' Runs a parameterized query on the caller's connection without opening or closing it.
        ''' Only the first matching row is used, and ID is not copied into the record; the result is
        ''' Nothing when no row matches.
        ''' </summary>
        Public Shared Function GetCity(ByVal CountryCode As String, ByVal StateID As Integer, ByVal CityName As String, ByVal DB As VistaDBConnection) As CityRecord
            Dim DBC = New VistaDBCommand("SELECT * FROM Cities WHERE CountryCode=@CountryCode AND StateID=@StateID AND Name=@Name", DB)
            DBC.Parameters.Add(New VistaDBParameter("@CountryCode", CountryCode))
            DBC.Parameters.Add(New VistaDBParameter("@StateID", StateID))
            DBC.Parameters.Add(New VistaDBParameter("@Name", CityName))
            Using DR = DBC.ExecuteReader
                If DR.Read Then
                    Return New CityRecord With {.CountryCode = DR("CountryCode"), .Name = DR("Name"), .StateId = DR("StateID")}
                Else
                    Return Nothing
                End If
            End Using

        End Function

        ''' <summary>
        ''' Returns city names for a country from its region database. The function ends without a
        ''' Return when the country is unknown, so the caller gets Nothing.
        ''' </summary>
        Public Shared Function GetCitiesNames(ByVal CountryID As String, Optional ByVal CitiesWithPostCodesOnly As Boolean = False) As String()
            Dim Country As CountryRecord
            Country = LookupListsService.GetByCountryCodeCountryRecord(CountryID)
            If Country IsNot Nothing Then
                Using DB As New DBs.DBRegion(Country.RegionFile)
                    If CitiesWithPostCodesOnly Then
                        Dim Cities As List(Of CityRecord) = DB.DB.SelectAll(Of CityRecord)("CountryCode", CountryID)
                        Dim PostCodes As List(Of PostCodeRecord) = DB.DB.SelectAll(Of PostCodeRecord)("CountryCode", CountryID)
                        ' The inner join keeps cities that have at least one postcode row.
                        ' Distinct runs over ID, code, name and state, so two different cities
                        ' with the same name both stay in the result.
                        Return (From _City In Cities Join _PostCode In PostCodes On _City.ID Equals _PostCode.CityID Select _City.ID, _City.CountryCode, _City.Name, _City.StateId).Distinct.Select(Function(Record) Record.Name).ToArray
                    Else
                        Return (From Record In DB.DB.SelectAll(Of CityRecord)("CountryCode", CountryID) Select Record.Name).ToArray
                    End If

                End Using
            End If
        End Function

        ''' <summary>
        ''' Checks the serviceability of the city name using countryCode.
        ''' </summary>
        Public Shared Function CheckServicableCity(cityName As String, countryCode As String) As Boolean

            ' The country lookup only decides whether the query runs; for an unknown country the
            ' method reports the city as serviceable.
            Dim country As CountryRecord = LookupListsService.GetByCountryCodeCountryRecord(countryCode)
            ' Single quotes are doubled so the values can be embedded in SQL string literals.
            Dim condition As String = "Collections_InvalidCities.CountryCode='" & Replace(countryCode, "'", "''") & "' and Collections_InvalidCities.City='" & Replace(cityName, "'", "''") & "'"
            Dim CountryRecordsCount As Integer = 0
            Dim querry As String = "select * from Collections_InvalidCities " & " where " & condition

            If country IsNot Nothing Then
                Using sysdb As New ClicktoShip.DBs.DBMain(False)
                    Using sdReader = sysdb.DB.ExecuteReader(querry)
                        While sdReader.Read
                            ' Any returned row sets the count to the reader's column count, which
                            ' is nonzero, so the result depends only on whether a row exists.
                            CountryRecordsCount = sdReader.FieldCount
                        End While
                    End Using
                End Using
            End If

            ' A match in Collections_InvalidCities means not serviceable (False); no match means
            ' True.
            If (CountryRecordsCount > 0) Then
                Return False
            Else
                Return True
            End If
        End Function
        ''' <summary>
        ''' Like GetCitiesNames but returns full CityRecord objects. The result is an empty list,
        ''' not Nothing, when the country is unknown.
        ''' </summary>
        Public Shared Function GetCitiesList(ByVal CountryID As String, Optional ByVal CitiesWithPostCodesOnly As Boolean = False) As List(Of DataEntities.CityRecord)
            Dim Cities As New List(Of DataEntities.CityRecord)
            Dim Country As CountryRecord
            Country = LookupListsService.GetByCountryCodeCountryRecord(CountryID)
            If Country IsNot Nothing Then
                Using DB As New DBs.DBRegion(Country.RegionFile)
                    If CitiesWithPostCodesOnly Then
                        Dim _Cities As List(Of CityRecord) = DB.DB.SelectAll(Of CityRecord)("CountryCode", CountryID)
                        Dim PostCodes As List(Of PostCodeRecord) = DB.DB.SelectAll(Of PostCodeRecord)("CountryCode", CountryID)
                        Dim CitiesJoin = (From _City In _Cities Join _PostCode In PostCodes On _City.ID Equals _PostCode.CityID Select _City.ID, _City.CountryCode, _City.Name, _City.StateId).Distinct.ToList
                        ' Filters the original records by the joined IDs instead of returning the
                        ' projection, so each matching city appears once with all its fields.
                        ' Every city is checked against the whole joined list.
                        Cities = _Cities.Where(Function(City) CitiesJoin.Any(Function(Joined) Joined.ID = City.ID)).ToList
                    Else
                        Cities = DB.DB.SelectAll(Of CityRecord)("CountryCode", CountryID)
                    End If

                End Using
            End If
            Return Cities
        End Function

        ''' <summary>
        ''' Removes from the passed list, in place, every name that does not contain CityString, and
        ''' returns the same list instance. The match is ordinal and case-sensitive, and an empty
        ''' CityString keeps every entry.
        ''' </summary>
        Public Shared Function GetCitiesList(ByRef Cities As List(Of String), CityString As String) As List(Of String)
            ' Iterates over a copy so that Remove does not invalidate the enumeration.
            For Each City As String In Cities.ToList
                If City.Contains(CityString) = False Then Cities.Remove(City)
            Next
            Return Cities
        End Function

        ''' <summary>
        ''' Searches up to 100 distinct city, state and postcode-prefix combinations. City and state
        ''' are matched as "starts with" patterns, and empty arguments add no filter.
        ''' </summary>
        Public Shared Function GetPostCodes(Optional ByVal CountryCode As String = "", _
                                            Optional ByVal CityName As String = "", _
                                            Optional ByVal StateName As String = "") As List(Of PostCodeQuery)

            Dim WhereString As String = String.Empty
            Dim strSqlQuery As String = String.Empty
            Dim CountryRecord As New CountryRecord
            Dim ReturnValue As New List(Of PostCodeQuery)

            ' If resolution fails, CountryRecord stays a new empty record and CountryCode keeps
            ' the value the caller passed.
            Using P As New PResolveCountry
                P.Country = CountryCode
                P.Execute()
                If P.ReturnValue = True Then
                    CountryRecord = P.CountryRecord
                    CountryCode = P.Country
                End If
            End Using

            ' Each condition ends with " AND "; the query builder later cuts the last four
            ' characters. For example, "PostCodes.CountryCode = 'DE' AND " becomes
            ' "PostCodes.CountryCode = 'DE' ".
            If CountryCode <> String.Empty Then
                WhereString = WhereString & "PostCodes.CountryCode = '" & CountryCode.Trim.Replace("'", "''") & "' AND "
            End If

            If CityName <> String.Empty Then
                WhereString = WhereString & "Cities.Name LIKE '" & CityName.Trim.Replace("'", "''") & "%' AND "
            End If

            If StateName <> String.Empty Then
                WhereString = WhereString & "States.Name LIKE '" & StateName.Trim.Replace("'", "''") & "%' AND "
            End If

            strSqlQuery = "select DISTINCT TOP 100 cities.name AS CityName , " & _
                        "states.name AS StateName , " & _
                        "Postcodes.PostCodePrefix as PostCodePrefix, " & _
                        "Postcodes.PostCodeFrom as PostCodeFrom, " & _
                        "PostCodes.CountryCode AS CountryCode from postcodes " & _
                        "inner join cities on postcodes.cityid = cities.id " & _
                        "left outer join STATES ON cities.stateid = states.id  " & _
                        If(WhereString = String.Empty, "", "where " & WhereString.Substring(0, WhereString.Length - 4))

            ' The region database file comes from the resolved country record.
            Using DB As New DBs.DBRegion(CountryRecord.RegionFile, False)
                Using reader = DB.DB.ExecuteReader(strSqlQuery)
                    While reader.Read
                        Dim postCodeQuery As New PostCodeQuery
                        ' The null checks use column ordinals that follow the order of the SELECT
                        ' list: city, state, prefix, from, country.
                        If Not reader.IsDBNull(0) Then postCodeQuery.CityName = reader("CityName")
                        If Not reader.IsDBNull(1) Then postCodeQuery.StateName = reader("StateName")
                        If Not reader.IsDBNull(2) Then postCodeQuery.PostCodePrefix = reader("PostCodePrefix")
                        If Not reader.IsDBNull(3) Then postCodeQuery.PostCodeFrom = reader("PostCodeFrom")
                        If Not reader.IsDBNull(4) Then postCodeQuery.CountryCode = reader("CountryCode")
                        ' The display form is the prefix and the start of the range separated by
                        ' one space, with no range end.
                        postCodeQuery.PostCodeFinal = postCodeQuery.PostCodePrefix & " " & postCodeQuery.PostCodeFrom
                        ReturnValue.Add(postCodeQuery)
                    End While
                End Using

            End Using

            Return ReturnValue
        End Function


        ''' <summary>
        ''' Returns up to 100 postcode ranges with service-area details for a country, narrowed by
        ''' city, state, product, service and the postcode itself. The postcode is split by
        ''' GetPrefixPostCode, and its prefix and number become range conditions.
        ''' </summary>
        Public Shared Function GetPostCodesList(Optional ByVal CountryCode As String = "", _
                                                Optional ByVal CityName As String = "", _
                                                Optional ByVal StateName As String = "", _
                                                Optional ByVal PostCode As String = "", _
                                                Optional ByVal ProductGroup As String = "EXP", _
                                                Optional ByVal ProductType As String = "PDX", _
                                                Optional ByVal ServiceType As String = "DLV", _
                                                Optional ByVal ServiceLevel As Integer = 0) As List(Of PostCodeQuery)
            Dim Query As String = ""
            Dim CountryRecord As New CountryRecord
            Dim RegionPath As String

            ' CountryCode is replaced by the resolved code when resolution succeeds, and that code
            ' is used in every filter below.
            Using P As New PResolveCountry
                P.Country = CountryCode
                P.Execute()
                If P.ReturnValue = True Then
                    CountryRecord = P.CountryRecord
                    CountryCode = P.Country
                End If
            End Using
            RegionPath = CountryRecord.RegionFile
            Dim PostCodeSections As AddressPrefixPostCodeSections
            Using DB As New DBs.DBRegion(RegionPath)
                ' Countries whose PcMask is "NONE" skip postcode splitting, which leaves
                ' PostCodeSections as Nothing and adds no postcode filter.
                If CountryRecord.PcMask.Equals("NONE", StringComparison.InvariantCultureIgnoreCase) = False Then
                    ' Canada ("CA") uses a fixed five-character prefix; every other country splits
                    ' at the first digit.
                    Dim PrefixLength As Integer = IIf(CountryRecord.ID.Equals("CA", StringComparison.InvariantCultureIgnoreCase), 5, 0)
                    PostCodeSections = GetPrefixPostCode(PostCode, PrefixLength)
                End If
                ' City and state use LIKE with no added wildcards, so they match whole values
                ' unless the caller passes wildcard characters.
                If CityName <> "" Then Query += " AND Cities.CountryCode='" & Replace(CountryCode, "'", "''") & "' AND Cities.Name like '" & Replace(CityName, "'", "''") & "'"
                If StateName <> "" Then Query += " AND States.CountryCode='" & Replace(CountryCode, "'", "''") & "' AND States.Name like '" & Replace(StateName, "'", "''") & "'"
                ' Product group and type are wrapped in % so that they match anywhere in the
                ' stored value; service type must be equal.
                If ProductGroup <> "" Then Query += " AND ServiceAreaDetails.ProductGroup like  '%" & Replace(ProductGroup, "'", "''") & "%'"
                If ProductType <> "" Then Query += " AND ServiceAreaDetails.ProductType like '%" & Replace(ProductType, "'", "''") & "%'"
                If ServiceType <> "" Then Query += " AND ServiceAreaDetails.ServiceType = '" & Replace(ServiceType, "'", "''") & "'"
                ' Comparing the Integer to Nothing means comparing to 0, so a service level of 0
                ' adds no filter.
                If ServiceLevel <> Nothing Then Query += " AND ServiceAreaDetails.ServiceLevel = " & ServiceLevel

                If Not PostCodeSections Is Nothing Then
                    If PostCodeSections.PrefixString <> "" Then
                        Query += " AND PostCodes.PostCodePrefix='" & Replace(PostCodeSections.PrefixString, "'", "''") & "'"
                    End If
                    If PostCodeSections.PrefixNumber <> -1 Then
                        ' The numeric part must fall inside the stored range after both ends are
                        ' cast to bigint. For example, "AB123" matches rows with prefix 'AB',
                        ' PostCodeFrom <= 123 and PostCodeTo >= 123.
                        Query += " AND Cast(PostCodes.PostCodeFrom as bigint)<=" & PostCodeSections.PrefixNumber & " AND Cast(PostCodes.PostCodeTo as bigint)>=" & PostCodeSections.PrefixNumber
                    End If
                End If

                ' The accumulated filters all start with " AND ", so they are appended directly
                ' after the mandatory country condition.
                Query = "SELECT Top 100 PostCodes.CountryCode, ProductType,Cities.Name as CityName, States.Code as StateCode,States.Name as StateName,PostCodePrefix, PostCodeFrom , PostCodeTo,ServiceType, ServiceLevel, PODPostingDays, AvailableServices, LocationCode, ServiceDescription ,ServiceArea.AreaName as ServiceAreaName ,ServiceArea.ID as ServiceAreaID , ServiceArea.AreaDescription as ServiceAreaDescription FROM PostCodes WITH (NOLOCK) INNER JOIN Cities WITH (NOLOCK) ON PostCodes.CityID=Cities.ID LEFT JOIN States WITH (NOLOCK) ON Cities.StateID=States.ID INNER JOIN ServiceArea ON ServiceArea.ID = PostCodes.ServiceAreaID INNER JOIN ServiceAreaDetails WITH (NOLOCK) ON ServiceAreaDetails.ServiceAreaID = PostCodes.ServiceAreaID WHERE PostCodes.CountryCode='" & Replace(CountryCode, "'", "''") & "'" & Query
                Using PostCodesReader = DB.DB.ExecuteReader(Query)
                    Return PopulatePostCodesQuery(PostCodesReader)
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Turns each row into a PostCodeQuery, reading columns by name. The reader must expose
        ''' CountryCode, CityName, PostCodeFrom, PostCodePrefix, PostCodeTo and StateName, because
        ''' GetOrdinal throws for a missing column; other columns are ignored.
        ''' </summary>
        Public Shared Function PopulatePostCodesQuery(ByVal Reader As IDataReader) As List(Of PostCodeQuery)

            Dim PostCodes As New List(Of PostCodeQuery)

            While Reader.Read
                Dim postcodeQuery As New PostCodeQuery
                If Not Reader.IsDBNull(Reader.GetOrdinal("CountryCode")) Then postcodeQuery.CountryCode = Reader("CountryCode")
                If Not Reader.IsDBNull(Reader.GetOrdinal("CityName")) Then postcodeQuery.CityName = Reader("CityName")
                If Not Reader.IsDBNull(Reader.GetOrdinal("PostCodeFrom")) Then postcodeQuery.PostCodeFrom = Reader("PostCodeFrom")
                If Not Reader.IsDBNull(Reader.GetOrdinal("PostCodePrefix")) Then postcodeQuery.PostCodePrefix = Reader("PostCodePrefix")
                If Not Reader.IsDBNull(Reader.GetOrdinal("PostCodeTo")) Then postcodeQuery.PostCodeTo = Reader("PostCodeTo")
                If Not Reader.IsDBNull(Reader.GetOrdinal("StateName")) Then postcodeQuery.StateName = Reader("StateName")

                ' A single-value range shows as "prefix from", and a wider range as "prefix
                ' from-to".
                If postcodeQuery.PostCodeFrom = postcodeQuery.PostCodeTo Then
                    postcodeQuery.PostCodeFinal = postcodeQuery.PostCodePrefix & " " & postcodeQuery.PostCodeFrom
                Else
                    postcodeQuery.PostCodeFinal = postcodeQuery.PostCodePrefix & " " & postcodeQuery.PostCodeFrom & "-" & postcodeQuery.PostCodeTo
                End If

                PostCodes.Add(postcodeQuery)
            End While
            ' The method closes the reader itself once all rows are read, so the caller's Using
            ' only disposes an already closed reader.
            Reader.Close()
            Return PostCodes
        End Function

        ''' <summary>
        ''' Resolves an address through PResolveAddress, caching the outcome per distinct input. The
        ''' caller's AddressResolverData reference is replaced with the resolved object, which comes
        ''' either from the cache or from the processor.
        ''' </summary>
        Public Shared Function ResolveAddress(ByRef AddressResolverData As AddressResolverData, IsShipper As Boolean) As FunctionResponse
            Dim Key As String
            ' The key combines the JSON form of the data and the shipper flag, so the same address
            ' resolved as shipper or as receiver gets separate entries.
            Key = (AddressResolverData.SerializeJson & vbCrLf & IsShipper.SerializeJson).EncodeBase64
            Dim FunctionResponse As FunctionResponse = Nothing
            ' Reading through the property creates the Hashtable if needed, which is what lets the
            ' backing field be used directly further down. Hashtable returns Nothing for a missing
            ' key, and the cast keeps that Nothing.
            Dim PrevCalcResult As ResolveAddressMethodArgument = CType(CachedAddressResolvingResults(Key), ResolveAddressMethodArgument)
            If PrevCalcResult IsNot Nothing Then
                ' On a hit, the caller receives the same cached objects as earlier callers, not
                ' fresh copies.
                AddressResolverData = PrevCalcResult.AddressResolverData
                FunctionResponse = PrevCalcResult.FunctionResponse
            Else
                Using P As New PResolveAddress(IsShipper)
                    P.SetProperty(Of AddressResolverData)("AddressResolverData", AddressResolverData, False)
                    P.Execute()
                    AddressResolverData = P.GetProperty(Of AddressResolverData)("AddressResolverData")
                    FunctionResponse = P.FunctionResponse
                    ' Hashtable.Add throws ArgumentException if the key is already present.
                    _CachedAddressResolvingResults.Add(Key, New ResolveAddressMethodArgument With {
                                                       .AddressResolverData = AddressResolverData,
                                                       .FunctionResponse = FunctionResponse})
                End Using
            End If
            Return FunctionResponse
        End Function

        ''' <summary>
        ''' Resolves a country name or code into a CountryRecord, caching the result per input
        ''' string, including failed resolutions.
        ''' </summary>
        Public Shared Function ResolveCountry(ByVal Country As String) As CountryRecord
            Dim Key As String
            Key = Country.SerializeJson.EncodeBase64
            Dim CountryRecord As CountryRecord = Nothing
            Dim PrevCalcResult As ResolveCountyMethodArgument = CType(CachedCountryResolvingResults(Key), ResolveCountyMethodArgument)
            If PrevCalcResult IsNot Nothing Then
                CountryRecord = PrevCalcResult.CountryRecord
            Else
                Using P As New PResolveCountry
                    P.Country = Country
                    P.Execute()
                    ' A failed resolution is cached as a wrapper holding Nothing, so later calls
                    ' with the same input return Nothing without running PResolveCountry again.
                    If P.ReturnValue Then CountryRecord = P.CountryRecord
                    CachedCountryResolvingResults.Add(Key, New ResolveCountyMethodArgument With {
                                                      .Country = Country,
                                                      .CountryRecord = CountryRecord})
                End Using
            End If
            Return CountryRecord
        End Function

    End Class
End Namespace
