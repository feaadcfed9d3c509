Imports Elsazo.DbModels.SysData

Partial Public Class AddressHelper

    ''' <summary>
    ''' Resolves an address over the model and writes the outcome into the same instance: country,
    ''' post code (cleaned to the country's masks), city and state as stored, and the service
    ''' offerings of the city's post codes that fit ProductGroups, ProductTypes and ServiceMode
    ''' (all in PostCodes; the first one also in CompanyCode, LocationCode and the service fields).
    ''' Status names the first check that failed, with ErrorDescription.
    ''' </summary>
    Public Function ResolveAddress(AddressData As AddressResolveData) As AddressResolveData
        ' Any exception is turned into an UnspecifiedError status that carries its message, so
        ' callers read Status instead of catching.
        Try
            Dim Country As SysCountry = Nothing
            ' On success the input code is replaced by the stored Country.Code, so every later
            ' lookup uses the stored form.
            If Not _dal.CountryHelper().TryGetCountry(AddressData.CountryCode, Country) Then
                Return ResolveFailed(AddressData, AddressResolveStatus.InvalidCountry, String.Format("Invalid country ({0})", AddressData.CountryCode))
            End If
            AddressData.CountryCode = Country.Code

            Dim Zip As String = AddressData.ZipCode
            Dim ZipCheck = CheckPostCode(Country, Zip)
            ' The zip is written back before the result is checked, so a failed response still
            ' carries Zip as it stands after CheckPostCode.
            AddressData.ZipCode = Zip
            If Not ZipCheck.Result Then
                Return ResolveFailed(AddressData, AddressResolveStatus.InvalidZipCode, ZipCheck.Description)
            End If

            ' The city by its own name, a known variation or its sound; without a name, the
            ' country's default city.
            Dim City As SysCity = Nothing
            If String.IsNullOrWhiteSpace(AddressData.CityName) Then
                ' With no city name the country's default city is used; if the country has none,
                ' the result is CityNameRequired.
                City = GetDefaultCityFromCityNameVariation(Country.Code)
                If City Is Nothing Then
                    Return ResolveFailed(AddressData, AddressResolveStatus.CityNameRequired, "City name required")
                End If
            Else
                Dim CityName As String = AddressData.CityName.Trim
                ' An exact stored name is tried first, then a name variation, then a phonetic
                ' match. The first hit wins, so an exact name never reaches fuzzy matching.
                City = _dal.SysCities.FirstOrDefault(Function(o) o.CountryCode = Country.Code AndAlso o.Name = CityName)
                If City Is Nothing Then City = GetCityFromCityNameVariation(Country.Code, CityName)
                If City Is Nothing Then City = GetCityFromPhoneticMatch(Country.Code, CityName)
                If City Is Nothing Then
                    Return ResolveFailed(AddressData, AddressResolveStatus.InvalidCityName, String.Format("Invalid city name ({0})", CityName))
                End If
            End If
            AddressData.CityName = City.Name
            ' The state is overwritten only when the city has one, so a caller's StateName
            ' survives for cities without a state.
            If Not String.IsNullOrEmpty(City.StateName) Then AddressData.StateName = City.StateName

            ' The existence check runs only when the country has a PostCodeOption and a zip is
            ' present.
            If Not String.IsNullOrWhiteSpace(Country.PostCodeOption) AndAlso Not String.IsNullOrWhiteSpace(AddressData.ZipCode) AndAlso
               Not CheckPostCodeExistance(Country.Code, Country.PostCodeOption, AddressData) Then
                Return ResolveFailed(AddressData, AddressResolveStatus.InvalidZipCode, String.Format("Invalid zip code ({0})", AddressData.ZipCode))
            End If

            Dim CityId As Integer = City.Id
            ' Every service offering of every post code in the city; the query stays on the
            ' database until ToList.
            Dim Offerings = From _pc In _dal.SysPostCodes, _so In _pc.ServiceOfferings
                            Where _pc.City.Id = CityId
                            Select New With {_so.Id, .CompanyCode = _so.Company.Code, _so.Code, _so.ServiceLevel, _so.ProductGroups, _so.ProductTypes,
                                             _so.ServiceMode, _so.OriginCompanyCode, _so.Description, _so.CutOffTime, _so.CutOffDayOfWeek, _so.Beyond}
            Dim ProductGroup As String = AddressData.ProductGroups
            Dim ProductType As String = AddressData.ProductTypes
            Dim ServiceMode As String = AddressData.ServiceMode
            ' Contains is a substring test, so a ProductGroup of "DOC" matches an offering whose
            ' ProductGroups is "DOC,PKG".
            If Not String.IsNullOrEmpty(ProductGroup) Then Offerings = Offerings.Where(Function(o) o.ProductGroups.Contains(ProductGroup))
            If Not String.IsNullOrEmpty(ProductType) Then Offerings = Offerings.Where(Function(o) o.ProductTypes.Contains(ProductType))
            If Not String.IsNullOrEmpty(ServiceMode) Then Offerings = Offerings.Where(Function(o) o.ServiceMode = ServiceMode)
            ' Distinct drops an offering reached through several post codes of the same city.
            ' Ordering by Id fixes which offering is First.
            Dim Found = Offerings.Distinct.ToList.OrderBy(Function(o) o.Id).ToList
            If Found.Count = 0 Then
                Return ResolveFailed(AddressData, AddressResolveStatus.ServiceOfferingUnavailable, "Service offering unavailable")
            End If

            AddressData.PostCodes = Found.Select(Function(o) New AddressPostCodeItem With {
                .CountryCode = Country.Code, .CityName = City.Name, .StateName = City.StateName,
                .LocationCode = o.Code, .CompanyCode = o.CompanyCode, .ServiceLevel = o.ServiceLevel,
                .ProductGroups = o.ProductGroups, .ProductTypes = o.ProductTypes, .ServiceMode = o.ServiceMode}).ToList
            Dim First = Found.First
            With AddressData
                .CompanyCode = First.CompanyCode
                .LocationCode = First.Code
                .ServiceLevel = First.ServiceLevel
                .OriginCompanyCode = First.OriginCompanyCode
                .ServiceDescription = First.Description
                .CutOffTime = First.CutOffTime
                .CutOffDayOfWeek = First.CutOffDayOfWeek
                .Beyond = First.Beyond
                ' Blank parts are skipped: city "CityA", no state, zip "12345" and country
                ' "CountryB" give "CityA, 12345, CountryB".
                .AddressDescription = String.Join(", ", New String() {City.Name, City.StateName, .ZipCode, Country.Name}.Where(Function(o) Not String.IsNullOrWhiteSpace(o)))
                ' This clears an error the same instance may carry from an earlier call.
                .ErrorDescription = Nothing
                .Status = AddressResolveStatus.Success
            End With
            Return AddressData
        Catch ex As Exception
            Return ResolveFailed(AddressData, AddressResolveStatus.UnspecifiedError, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The same instance is changed and returned, so fields already written, such as CountryCode or
    ''' ZipCode, stay in a failed result.
    ''' </summary>
    Private Function ResolveFailed(AddressData As AddressResolveData, Status As AddressResolveStatus, ErrorDescription As String) As AddressResolveData
        AddressData.Status = Status
        AddressData.ErrorDescription = ErrorDescription
        Return AddressData
    End Function

End Class
