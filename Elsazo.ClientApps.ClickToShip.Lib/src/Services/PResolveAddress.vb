' Validates a shipment address against country and regional reference data and resolves the entity
' code that serves it. Process reads an AddressResolverData from the base property bag and
' requires a product group and type. It resolves the country through PResolveCountry, then uses
' the region database named by the country record: it fills a missing state from the city,
' resolves the state ID when the country needs one, checks the postcode format through
' CheckPostCode, and builds a city/postcode query. The matching rows are filtered again in memory
' by postcode prefix and numeric range. The first row's service area then selects the entity, and
' for non-shipper use the entity's allowed incoming services are checked. Every failure path adds
' one error code to FunctionResponse and ends the run, so callers read that property after
' execution.
Imports System.Linq

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common

Namespace Services

    Friend Class PResolveAddress : Inherits BaseProcess

        ''' <summary>
        ''' Set only by the public constructor. When True, Process skips the destination entity
        ''' checks on incoming services and additional services.
        ''' </summary>
        Private _IsShipper As Boolean = False
        ''' <summary>
        ''' Created only by the public constructor and filled by Process and CheckPostCode. Process
        ''' checks HasErrors after CheckPostCode, because that method cannot end Process by itself.
        ''' </summary>
        Private _FunctionResponse As FunctionResponse = Nothing

#Region " Public Methods & Properties "

        Friend ReadOnly Property FunctionResponse As FunctionResponse
            Get
                Return _FunctionResponse
            End Get
        End Property

        ''' <summary>
        ''' The only constructor that creates the response object. An instance built any other way
        ''' would have a Nothing _FunctionResponse.
        ''' </summary>
        Friend Sub New(ByVal IsShipper As Boolean)
            _IsShipper = IsShipper
            _FunctionResponse = New FunctionResponse
        End Sub

        ''' <summary>
        ''' Kept private so outside code must always choose the shipper flag.
        ''' </summary>
        Private Sub New()
        End Sub

#End Region

#Region " Private Functions "

        Protected Overrides Sub Process()

            ' The same object is changed in place: Country, State, City and EntityCode may be
            ' overwritten, so the caller sees the resolved values.
            Dim AddressResolverData As AddressResolverData = GetProperty(Of AddressResolverData)("AddressResolverData")

            ' Product group and type are checked before any database access, because the service
            ' area match near the end needs both.
            If AddressResolverData.ProductGroup Is Nothing Then
                _FunctionResponse.AddErrorCode(New ErrorCode("ProductGroupIsRequired", Nothing))
                Exit Sub
            ElseIf AddressResolverData.ProductType Is Nothing Then
                _FunctionResponse.AddErrorCode(New ErrorCode("ProductTypeIsRequired", Nothing))
                Exit Sub
            Else
                Dim CountryRecord As CountryRecord
                ' On success Country is replaced by the record's canonical ID. For example, a
                ' country given by name comes back as its ID.
                Using p As New PResolveCountry
                    p.Country = AddressResolverData.Country
                    p.Execute()
                    If p.ReturnValue Then
                        CountryRecord = p.CountryRecord
                        AddressResolverData.Country = p.Country
                    Else
                        _FunctionResponse.AddErrorCode(New ErrorCode("InvalidCountryCode", AddressResolverData.Country))
                        Exit Sub
                    End If
                End Using

                ' The region file is opened twice. The first connection builds the state and
                ' postcode query. The second runs that query and the service area lookups.
                Dim RegionFile As String = CountryRecord.RegionFile
                Dim postCodeQuery As String = String.Empty
                Using dbRegion As New DBRegion(RegionFile, False)

                    ' A mask of "NONE" marks a country without postcodes, where only a city can
                    ' identify the place. Any other mask accepts either city or zip. An empty mask
                    ' skips both checks.
                    If Not String.IsNullOrEmpty(CountryRecord.PcMask) Then
                        If CountryRecord.PcMask.Trim.ToUpper = "NONE" Then
                            If String.IsNullOrEmpty(AddressResolverData.City) Then
                                _FunctionResponse.AddErrorCode(New ErrorCode("CityNameIsRequired", Nothing))
                                Exit Sub
                            End If
                        Else
                            If String.IsNullOrEmpty(AddressResolverData.ZipCode) AndAlso String.IsNullOrEmpty(AddressResolverData.City) Then
                                _FunctionResponse.AddErrorCode(New ErrorCode("CityNameOrPostCodeIsRequired", Nothing))
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Zero means no state filter in the postcode queries below.
                    Dim StateID As Integer = 0

                    ' When no state is given, the state name comes from the first joined city row
                    ' with a non-null name. If a city name exists in two states, the first row
                    ' read wins.
                    If String.IsNullOrEmpty(AddressResolverData.State) AndAlso Not String.IsNullOrEmpty(AddressResolverData.City) _
                        AndAlso Not String.IsNullOrEmpty(CountryRecord.ID) Then
                        Dim CityQuery As String = String.Empty

                        CityQuery = "Select States.Name From Cities Inner Join States On Cities.StateID = States.Id where Cities.CountryCode = '" + CountryRecord.ID + "' and Cities.Name = '" + AddressResolverData.City.Replace("'", "''") + "'"

                        Using CityReader As IDataReader = dbRegion.DB.ExecuteReader(CityQuery)
                            While CityReader.Read
                                If Not CityReader.IsDBNull(0) Then
                                    AddressResolverData.State = CityReader("Name")
                                    Exit While
                                End If
                            End While
                        End Using

                    End If

                    ' When the country needs a state, it must be present (given or just found) and
                    ' resolvable by PResolveState against the same region connection. That call
                    ' supplies StateID for the queries.
                    If CountryRecord.StateFieldRequired Then
                        If String.IsNullOrEmpty(AddressResolverData.State) Then
                            _FunctionResponse.AddErrorCode(New ErrorCode("InvalidState", Nothing))
                            Exit Sub
                        Else
                            Using PState As New PResolveState(dbRegion)
                                PState.State = AddressResolverData.State
                                PState.Execute()
                                If PState.ReturnValue Then
                                    StateID = PState.StateID
                                Else
                                    _FunctionResponse.AddErrorCode(New ErrorCode("InvalidState", Nothing))
                                    Exit Sub
                                End If
                            End Using
                        End If
                    Else
                        StateID = 0
                    End If

                    ' CheckPostCode also runs for "NONE" countries, where it applies only the
                    ' character check.
                    CheckPostCode(CountryRecord, AddressResolverData.ZipCode)
                    If _FunctionResponse.HasErrors Then Exit Sub

                    ' The country-wide query is the default. The branches below replace it with
                    ' narrower ones. If the mask is empty, postCodeQuery stays empty.
                    If Not String.IsNullOrEmpty(CountryRecord.PcMask.Trim) Then
                        postCodeQuery = "SELECT PostCodes.CountryCode, Cities.Name, PostCodes.LocationCode,PostCodes.PostCodePrefix, PostCodes.PostCodeFrom, PostCodes.PostCodeTo , PostCodes.ServiceAreaID FROM cities INNER JOIN postcodes on cities.id = postcodes.cityid where cities.CountryCode='" + CountryRecord.ID + "' "
                        ' For "NONE" countries the city was already required above, so the match
                        ' is by city name, plus the state ID when one was resolved.
                        If CountryRecord.PcMask.Trim.ToUpper = "NONE" Then
                            If Not String.IsNullOrEmpty(AddressResolverData.City) Then
                                If StateID = 0 Then
                                    postCodeQuery = "SELECT PostCodes.CountryCode, Cities.Name, PostCodes.LocationCode,PostCodes.PostCodePrefix, PostCodes.PostCodeFrom, PostCodes.PostCodeTo , PostCodes.ServiceAreaID FROM cities INNER JOIN postcodes on cities.id = postcodes.cityid where cities.CountryCode='" + CountryRecord.ID + "' " + " AND Cities.Name='" + AddressResolverData.City.Replace("'", "''") + "' "
                                Else
                                    postCodeQuery = "SELECT PostCodes.CountryCode, Cities.Name, PostCodes.LocationCode,PostCodes.PostCodePrefix, PostCodes.PostCodeFrom, PostCodes.PostCodeTo , PostCodes.ServiceAreaID FROM cities INNER JOIN  postcodes on cities.id=postcodes.cityid where cities.CountryCode='" + CountryRecord.ID + "'" + " AND Cities.StateID =" + StateID.ToString + " AND Cities.Name='" + AddressResolverData.City.Replace("'", "''") + "' "
                                End If
                            End If
                        Else
                            ' Countries with postcodes have three cases: city and zip, city only,
                            ' and zip only. Each case adds the state filter when StateID is not
                            ' zero.
                            If Not String.IsNullOrEmpty(AddressResolverData.City) AndAlso Not String.IsNullOrEmpty(AddressResolverData.ZipCode) Then
                                Dim PrefixPostCode As String = ""

                                ' The zip is split into a text prefix and a numeric part. The
                                ' second argument is 5 for CA and 0 otherwise. A PrefixNumber of
                                ' -1 is treated as no numeric part, so no range condition is
                                ' added.
                                Dim PostCodeSections As AddressPrefixPostCodeSections = AddressService.GetPrefixPostCode(AddressResolverData.ZipCode, IIf(CountryRecord.ID.Equals("CA", StringComparison.InvariantCultureIgnoreCase), 5, 0))

                                ' A numeric part n adds PostCodeFrom <= n and PostCodeTo >= n.
                                ' When a text prefix exists, PostCodePrefix must also equal it.
                                If PostCodeSections.PrefixNumber <> -1 Then
                                    If Not String.IsNullOrEmpty(PostCodeSections.PrefixString) Then
                                        PrefixPostCode = String.Format(" AND Postcodes.PostCodeFrom <= '{0}' AND Postcodes.PostCodeTo >= '{0}' AND PostCodes.PostCodePrefix = '{1}' ", PostCodeSections.PrefixNumber, PostCodeSections.PrefixString)
                                    Else
                                        PrefixPostCode = String.Format(" AND Postcodes.PostCodeFrom <= '{0}' AND Postcodes.PostCodeTo >= '{0}' ", PostCodeSections.PrefixNumber)
                                    End If

                                End If

                                If StateID = 0 Then
                                    postCodeQuery = "SELECT PostCodes.CountryCode, Cities.Name, PostCodes.LocationCode,PostCodes.PostCodePrefix, PostCodes.PostCodeFrom, PostCodes.PostCodeTo , PostCodes.ServiceAreaID FROM cities INNER JOIN postcodes on cities.id = postcodes.cityid where cities.CountryCode='" + CountryRecord.ID + "' " + " AND Cities.Name='" + AddressResolverData.City.Replace("'", "''") + "' " + PrefixPostCode
                                Else
                                    postCodeQuery = "SELECT PostCodes.CountryCode, Cities.Name, PostCodes.LocationCode,PostCodes.PostCodePrefix, PostCodes.PostCodeFrom, PostCodes.PostCodeTo , PostCodes.ServiceAreaID FROM cities INNER JOIN  postcodes on cities.id=postcodes.cityid where cities.CountryCode='" + CountryRecord.ID + "'" + " AND Cities.StateID =" + StateID.ToString + " AND Cities.Name='" + AddressResolverData.City.Replace("'", "''") + "' " + PrefixPostCode
                                End If

                            ElseIf (Not String.IsNullOrEmpty(AddressResolverData.City) AndAlso String.IsNullOrEmpty(AddressResolverData.ZipCode)) Then
                                If StateID = 0 Then
                                    postCodeQuery = "SELECT PostCodes.CountryCode, Cities.Name, PostCodes.LocationCode,PostCodes.PostCodePrefix, PostCodes.PostCodeFrom, PostCodes.PostCodeTo , PostCodes.ServiceAreaID FROM cities INNER JOIN postcodes on cities.id = postcodes.cityid where cities.CountryCode='" + CountryRecord.ID + "' " + " AND Cities.Name='" + AddressResolverData.City.Replace("'", "''") + "' "
                                Else
                                    postCodeQuery = "SELECT PostCodes.CountryCode, Cities.Name, PostCodes.LocationCode,PostCodes.PostCodePrefix, PostCodes.PostCodeFrom, PostCodes.PostCodeTo , PostCodes.ServiceAreaID FROM cities INNER JOIN  postcodes on cities.id=postcodes.cityid where cities.CountryCode='" + CountryRecord.ID + "'" + " AND Cities.StateID =" + StateID.ToString + " AND Cities.Name='" + AddressResolverData.City.Replace("'", "''") + "' "
                                End If
                            ElseIf (String.IsNullOrEmpty(AddressResolverData.City) AndAlso Not String.IsNullOrEmpty(AddressResolverData.ZipCode)) Then
                                ' Without a city there is no join. A subquery gets each postcode's
                                ' city name, so the filters refer to alias A.
                                Dim PrefixPostCode As String = ""

                                Dim PostCodeSections As AddressPrefixPostCodeSections = AddressService.GetPrefixPostCode(AddressResolverData.ZipCode, IIf(CountryRecord.ID.Equals("CA", StringComparison.InvariantCultureIgnoreCase), 5, 0))

                                If PostCodeSections.PrefixNumber <> -1 Then
                                    If Not String.IsNullOrEmpty(PostCodeSections.PrefixString) Then
                                        PrefixPostCode = String.Format(" AND A.PostCodeFrom <= '{0}' AND A.PostCodeTo >= '{0}' AND A.PostCodePrefix = '{1}' ", PostCodeSections.PrefixNumber, PostCodeSections.PrefixString)
                                    Else
                                        PrefixPostCode = String.Format(" AND A.PostCodeFrom <= '{0}' AND A.PostCodeTo >= '{0}' ", PostCodeSections.PrefixNumber)
                                    End If
                                End If

                                postCodeQuery = "SELECT A.* FROM (Select Postcodes.CountryCode,(Select Name FROM Cities where ID = Postcodes.CityID ) as Name, Postcodes.LocationCode, Postcodes.PostCodePrefix, Postcodes.PostCodeFrom, Postcodes.PostCodeTo, Postcodes.ServiceAreaID FROM Postcodes) A WHERE A.CountryCode = '" + CountryRecord.ID + "'" + PrefixPostCode

                            End If

                        End If

                    End If
                End Using
                ' PopulatePostCodesQuery reads every row into memory and closes the reader.
                Dim PostCodesQueryList As New List(Of PostCodeQuery)
                Using dbRegion As New DBRegion(RegionFile, False)
                    Using Reader As IDataReader = dbRegion.DB.ExecuteReader(postCodeQuery)

                        PostCodesQueryList = PopulatePostCodesQuery(Reader)
                    End Using


                    ' With no rows, the error depends on what drove the query. A "NONE" country
                    ' with a city gives InvalidCityName, and another country with a zip gives
                    ' InvalidZipCode. Otherwise no error is added and the run ends without an
                    ' EntityCode, for example a city-only search that matches nothing.
                    If PostCodesQueryList.Count = 0 Then
                        If CountryRecord.PcMask.Trim.ToUpper = "NONE" AndAlso Not String.IsNullOrEmpty(AddressResolverData.City) Then
                            _FunctionResponse.AddErrorCode(New ErrorCode("InvalidCityName", Nothing))
                            Exit Sub
                        Else
                            If CountryRecord.PcMask.Trim.ToUpper <> "NONE" AndAlso Not String.IsNullOrEmpty(AddressResolverData.ZipCode) Then
                                _FunctionResponse.AddErrorCode(New ErrorCode("InvalidZipCode", Nothing))
                                Exit Sub
                            End If
                        End If
                    Else
                        If CountryRecord.PcMask.Trim.ToUpper <> "NONE" Then
                            ' A zip alone that matches several rows is ambiguous, so a city is
                            ' demanded.
                            If Not String.IsNullOrEmpty(AddressResolverData.ZipCode) AndAlso PostCodesQueryList.Count > 1 AndAlso String.IsNullOrEmpty(AddressResolverData.City) Then
                                _FunctionResponse.AddErrorCode(New ErrorCode("CityNameIsRequired", Nothing))
                                Exit Sub

                            End If
                        End If
                        ' With exactly one row, a non-empty city name from it replaces the input
                        ' city. Otherwise the input is kept.
                        If PostCodesQueryList.Count = 1 Then
                            AddressResolverData.City = If(String.IsNullOrEmpty(PostCodesQueryList.First.CityName), AddressResolverData.City, PostCodesQueryList.First.CityName)
                            AddressResolverData.State = If(String.IsNullOrEmpty(PostCodesQueryList.First.StateName), AddressResolverData.State, PostCodesQueryList.First.StateName)
                        End If
                        Dim PrefixPostCode As AddressPrefixPostCodeSections = Nothing
                        ' The rows are filtered again in memory by the zip's parts, because the
                        ' city-only and country-wide queries carry no prefix or range condition.
                        ' For example, with PrefixNumber 1500 a row covering 1000 to 1999 is kept
                        ' and one covering 2000 to 2999 is dropped.
                        If Not CountryRecord.PcMask.Equals("NONE", StringComparison.InvariantCultureIgnoreCase) Then
                            PrefixPostCode = AddressService.GetPrefixPostCode(AddressResolverData.ZipCode, IIf(CountryRecord.ID.Equals("CA", StringComparison.InvariantCultureIgnoreCase), 5, 0))
                            If Not String.IsNullOrEmpty(PrefixPostCode.PrefixString) Then
                                ' The prefix comparison ignores case because both sides are
                                ' uppercased.
                                PostCodesQueryList = PostCodesQueryList.Where(Function(z) z.PostCodePrefix.ToString.ToUpper = PrefixPostCode.PrefixString.ToString.ToUpper).ToList
                            End If

                            If PrefixPostCode.PrefixNumber <> -1 Then
                                PostCodesQueryList = PostCodesQueryList.Where(Function(z) z.PostCodeFrom <= PrefixPostCode.PrefixNumber And z.PostCodeTo >= PrefixPostCode.PrefixNumber).ToList
                            End If

                        End If
                        ' Only the first remaining row's service area is used, so with several
                        ' matches the row order decides.
                        If PostCodesQueryList.Count >= 1 Then
                            ' ServiceType must match exactly. Product group and type are matched
                            ' by substring in the loop below.
                            Dim serviceAreaDetailsQuery As String = "SELECT ServiceAreaDetails.Entity,ServiceAreaDetails.OriginEntity, ServiceAreaDetails.ServiceLevel,ServiceAreaDetails.ProductGroup,ServiceAreaDetails.ProductType, ServiceAreaDetails.ServiceType FROM ServiceAreaDetails WHERE ServiceAreaDetails.ServiceAreaID =" + PostCodesQueryList.First.ServiceAreaID.ToString + " AND ServiceType = '" + Replace(AddressResolverData.ServiceType, "'", "''") + "'"

                            Dim entityIsFind As Boolean
                            Using reader2 As IDataReader = dbRegion.DB.ExecuteReader(serviceAreaDetailsQuery)
                                While reader2.Read

                                    ' Contains lets one stored value cover several requests. For
                                    ' example, a stored "EXP,DOM" matches a requested "EXP". The
                                    ' first matching row sets EntityCode, and the reader is closed
                                    ' at once.
                                    If reader2("ProductGroup").ToString().Contains(AddressResolverData.ProductGroup) AndAlso reader2("ProductType").ToString.Contains(AddressResolverData.ProductType) Then
                                        AddressResolverData.EntityCode = reader2("Entity")
                                        entityIsFind = True
                                        reader2.Close()
                                        Exit While
                                    End If
                                End While

                                If entityIsFind Then

                                    ' Looks up the entity record for the found code. Its allowed
                                    ' incoming lists decide the destination checks.
                                    Dim sOptions = New SearchOptions()
                                    sOptions.FilterOptions.Add(New FilterByOptions("EntityCode", FilterByOptions.FilterOperatorOptions.EqualsTo, AddressResolverData.EntityCode))
                                    Dim originEntity = dbRegion.DB.SelectAll(Of EntityRecord)(sOptions).FirstOrDefault()
                                    ' Shipper-side resolution stops here with EntityCode set. Only
                                    ' the destination side checks what the entity accepts.
                                    If (Not _IsShipper) Then
                                        If originEntity IsNot Nothing Then
                                            ' The entity must accept the requested product type.
                                            ' Otherwise the service is reported as unsupported at
                                            ' the destination.
                                            If Not originEntity.AllowedIncomingServices.Contains(AddressResolverData.ProductType) Then
                                                _FunctionResponse.AddErrorCode(New ErrorCode("SelectedServiceIsNotSupportedAtDestination", Nothing))
                                                Exit Sub
                                            End If
                                            ' "EXP" requests are checked against the EXP
                                            ' additional-service list. Every other group is
                                            ' checked against the DOM list.
                                            If AddressResolverData.ProductGroup = "EXP" Then
                                                If AddressResolverData.AdditionalServices IsNot Nothing Then
                                                    ' The comma-separated input is uppercased and split
                                                    ' without trimming. For example, "x,y" gives "X" and
                                                    ' "Y", but "x, y" gives "X" and " Y". The first
                                                    ' unsupported item fails the run.
                                                    Dim expAdditionalServices = AddressResolverData.AdditionalServices.ToUpper().Split(",")
                                                    Dim destinationExpAdditionalServices = originEntity.AllowedIncomingEXPAdditionalServices
                                                    For Each expAdditionalService In expAdditionalServices
                                                        If Not destinationExpAdditionalServices.Contains(expAdditionalService) Then
                                                            _FunctionResponse.AddErrorCode(New ErrorCode("SelectedAdditionalServiceIsNotSupportedAtDestination", Nothing))
                                                            Exit Sub
                                                        End If
                                                    Next
                                                End If
                                            Else
                                                If AddressResolverData.AdditionalServices IsNot Nothing Then
                                                    Dim domAdditionalServices =
                                                    AddressResolverData.AdditionalServices.ToUpper().Split(",")
                                                    Dim destinationDomAdditionalServices =
                                                    originEntity.AllowedIncomingDOMAdditionalServices
                                                    For Each domAdditionalService In domAdditionalServices
                                                        If Not destinationDomAdditionalServices.Contains(
                                                        domAdditionalService) Then
                                                            _FunctionResponse.AddErrorCode _
                                                            (New _
                                                                ErrorCode _
                                                                ("SelectedAdditionalServiceIsNotSupportedAtDestination", Nothing)
                                                            )
                                                            Exit Sub
                                                        End If
                                                    Next
                                                End If
                                            End If

                                        Else
                                            ' With no entity record for the code, the service is
                                            ' treated as unsupported at the destination.
                                            _FunctionResponse.AddErrorCode(New ErrorCode("SelectedServiceIsNotSupportedAtDestination", Nothing))
                                            Exit Sub
                                        End If
                                    End If

                                Else

                                    ' The service area exists but has no row for this service
                                    ' type, product group and type.
                                    _FunctionResponse.AddErrorCode(New ErrorCode("InvalidZipCodeOrService", Nothing))
                                    Exit Sub

                                End If

                                ' Success ends here, with EntityCode and possibly City and State
                                ' set on AddressResolverData.
                                reader2.Close()
                                Exit Sub
                            End Using
                        Else

                            ' Rows were found, but none survived the in-memory prefix or range
                            ' filter.
                            _FunctionResponse.AddErrorCode(New ErrorCode("InvalidZipCode", Nothing))

                        End If
                    End If
                End Using
            End If


        End Sub

        ''' <summary>
        ''' Applies two checks in order: allowed characters first, then, for countries with
        ''' postcodes, a required zip that must fit one of up to seven masks. Each failure adds one
        ''' error and returns.
        ''' </summary>
        Private Sub CheckPostCode(CountryRecord As CountryRecord, Zip As String)

            If CheckPostCodeCharacters(Zip, CountryRecord.PcMask) = False Then
                _FunctionResponse.AddErrorCode _
                (New ErrorCode("InvalidZipCodeValue", Zip))
                Exit Sub
            End If

            If Not CountryRecord.PcMask.Equals("NONE", StringComparison.InvariantCultureIgnoreCase) Then
                If Not String.IsNullOrEmpty(Zip) Then
                    Dim pcMasks As New List(Of String)
                    pcMasks.Add(CountryRecord.PcMask1)
                    pcMasks.Add(CountryRecord.PcMask2)
                    pcMasks.Add(CountryRecord.PcMask3)
                    pcMasks.Add(CountryRecord.PcMask4)
                    pcMasks.Add(CountryRecord.PcMask5)
                    pcMasks.Add(CountryRecord.PcMask6)
                    pcMasks.Add(CountryRecord.PcMask7)
                    Dim correctMask As Boolean = False
                    For Each pcMask As String In pcMasks
                        ' Masks are tried in order and the list ends at the first empty one. With
                        ' masks "NNNNN", empty, "NNNN", only the first is tried.
                        If String.IsNullOrEmpty(pcMask) Then Exit For
                        If CheckPostCodeMask(Zip, pcMask) = True Then
                            correctMask = True
                            Exit For
                        End If
                    Next
                    If Not correctMask Then
                        _FunctionResponse.AddErrorCode _
                        (New ErrorCode("InvalidZipCodeValue", Zip))
                        Exit Sub
                    End If
                Else
                    _FunctionResponse.AddErrorCode _
                    (New ErrorCode("ZipCodeIsRequired", Nothing))
                    Exit Sub
                End If
            End If
        End Sub

        ''' <summary>
        ''' After trimming and uppercasing, accepts only digits, letters A to Z, space and hyphen
        ''' (codes 48 to 57, 65 to 90, 32 and 45). For the "NUMERIC" mask, the zip must also be
        ''' numeric once hyphens and spaces are removed: "12-345" becomes "12345" and passes, while
        ''' "A1" fails. An empty zip fails only under "NUMERIC".
        ''' </summary>
        Private Function CheckPostCodeCharacters(Zip As String, PCMask As String) As Boolean

            If Not String.IsNullOrEmpty(Zip) Then
                Zip = Zip.Trim.ToUpper
                For Each ch As Char In Zip
                    Dim c As Integer = Asc(ch)
                    If (c >= 48 And c <= 57) Or _
                   (c >= 65 And c <= 90) Or _
                   (c = 32) Or _
                   (c = 45) Then 'Do nothing
                    Else
                        Return False
                    End If
                Next
                If PCMask.ToUpper = "NUMERIC" And Not Information.IsNumeric(Replace(Replace(Zip, "-", ""), " ", "")) Then
                    Return False
                End If

            Else
                If PCMask.ToUpper = "NUMERIC" Then
                    Return False
                End If
            End If

            Return True
        End Function

        ''' <summary>
        ''' Compares position by position after trimming and uppercasing, and the lengths must be
        ''' equal. In the mask, space and hyphen must appear literally, "A" needs a letter, "N"
        ''' needs a digit, and any other mask character accepts anything. With mask "NNNN-AA",
        ''' "1234-XY" passes and "1234 XY" fails.
        ''' </summary>
        Private Function CheckPostCodeMask(Zip As String, Mask As String) As Boolean

            Zip = Zip.Trim.ToUpper
            Mask = Mask.Trim.ToUpper

            If Mask.Length = Zip.Length Then
                For i As Integer = 0 To Zip.Length - 1
                    Dim c As Char = Zip.Chars(i)
                    Dim m As Char = Mask.Chars(i)
                    Select Case m
                        Case " "c
                            If Not CStr(c) = " " Then
                                Return False
                            End If
                        Case "-"c
                            If Not CStr(c) = "-" Then
                                Return False
                            End If
                        Case "A"c
                            If Not Char.IsUpper(c) Then
                                Return False
                            End If
                        Case "N"c
                            If Not Char.IsDigit(c) Then
                                Return False
                            End If
                    End Select
                Next
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Nothing is checked here. All input checks happen inside Process.
        ''' </summary>
        Protected Overrides Sub Validate()

        End Sub

        ''' <summary>
        ''' Null checks use ordinals, so they rely on every query in Process selecting CountryCode,
        ''' Name, LocationCode, PostCodePrefix, PostCodeFrom, PostCodeTo and ServiceAreaID in that
        ''' order. LocationCode is not read, and null columns leave the PostCodeQuery defaults.
        ''' </summary>
        Private Function PopulatePostCodesQuery(Reader As IDataReader) As List(Of PostCodeQuery)

            Dim PostCodeQueryList As New List(Of PostCodeQuery)
            While Reader.Read
                Dim PostCodeQuery As New PostCodeQuery()
                If Not Reader.IsDBNull(0) Then
                    PostCodeQuery.CountryCode = Reader("CountryCode")
                End If
                If Not Reader.IsDBNull(1) Then
                    PostCodeQuery.CityName = Reader("Name")
                End If
                If Not Reader.IsDBNull(4) Then
                    PostCodeQuery.PostCodeFrom = Reader("PostCodeFrom")
                End If
                If Not Reader.IsDBNull(3) Then
                    PostCodeQuery.PostCodePrefix = Reader("PostCodePrefix")
                End If
                If Not Reader.IsDBNull(5) Then
                    PostCodeQuery.PostCodeTo = Reader("PostCodeTo")
                End If
                If Not Reader.IsDBNull(6) Then
                    PostCodeQuery.ServiceAreaID = Reader("ServiceAreaID")
                End If

                PostCodeQueryList.Add(PostCodeQuery)

            End While
            ' The reader is closed here, so the caller's Using only disposes an already closed
            ' reader.
            Reader.Close()

            Return PostCodeQueryList
        End Function

#End Region

    End Class

End Namespace
