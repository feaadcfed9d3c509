' Looks up companies by numeric Id or by code, converts times between UTC and a company's hour
' offset, checks company PIN codes, builds a sorted region, country and company list for an access
' code, turns allowed-company sets into search filters, and finds companies whose stored IPv4
' ranges contain an address. Lookups first consult two process-wide caches shared by every
' instance, then fall back to the data model given to the constructor. Time conversion and PIN
' checks both start from that lookup, so they reject unknown and client-type companies alike. Tree
' and filter building take their allowed Ids and codes from GetAllowedCompanies or
' GetAllowedCompaniesAsync. Each public method except the IPv4 query builder has an async
' counterpart that keeps the same rules.
Imports Elsazo.Core
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Net
Imports Elsazo.DbModels.SysData

Partial Public Class CompanyHelper

    '' <summary>
    '' Modes allowed to return company access codes and Id from method GetAllowedCompaniesQuery.
    '' </summary>
    Public Enum ReturnAllowedCompaniesAs
        ''' <summary>
        ''' Code makes GetAllowedCompaniesQuery filter on the allowed company codes, Id on the
        ''' allowed numeric Ids; any other value cast to this enum reaches its Case Else.
        ''' </summary>
        Code
        Id
    End Enum

#Region "global company list"
    ''' <summary>
    ''' Cache from company Id to record, shared by every instance and filled only after a successful
    ''' database read; nothing here removes or refreshes entries, so a cached company keeps the
    ''' values it had when first read, and client-type companies are stored too even though lookups
    ''' then reject them.
    ''' </summary>
    Shared ReadOnly _CompanyIdsList As New Concurrent.ConcurrentDictionary(Of Integer, SysCompany)
    ''' <summary>
    ''' Keyed by the exact code string the caller passed; the dictionary's default comparer is
    ''' case-sensitive, so "abc" and "ABC" occupy separate entries.
    ''' </summary>
    Shared ReadOnly _CompanyCodesList As New Concurrent.ConcurrentDictionary(Of String, SysCompany)
#End Region

#Region "class instance properties"
    ''' <summary>
    ''' Source for every database read; the lookup methods consult the shared caches before touching
    ''' it.
    ''' </summary>
    Private _dal As SysDataModel
#End Region

#Region "constructor"
    ''' <summary>
    ''' The model is kept for the helper's whole life and used on each call, so it must stay usable
    ''' as long as the helper is.
    ''' </summary>
    Public Sub New(SysDataDal As SysDataModel)
        _dal = SysDataDal
    End Sub
#End Region

#Region "methods"

    '' <summary>
    '' Returns company record by codeOrId but excludes client company.
    '' </summary>
    Public Function TryGetCompany(CompanyCodeOrId As String, Optional ByRef Company As SysCompany = Nothing) As Boolean

        ' Blank input returns False without assigning the ByRef Company, so the caller's previous
        ' value survives.
        If String.IsNullOrWhiteSpace(CompanyCodeOrId) Then
            Return False
        End If

        ' = if company code is id
        Dim id As Integer
        ' Any text Integer.TryParse accepts is taken as an Id, so "0042" and "42" share one cache
        ' key, and a company whose code is all digits can never be found by that code here.
        If Integer.TryParse(CompanyCodeOrId, id) Then

            If Not _CompanyIdsList.TryGetValue(id, Company) Then

                ' Find searches by primary key; a miss leaves Company Nothing and caches nothing,
                ' so an unknown Id reaches the database on every call.
                Company = _dal.SysCompanies.Find(id)
                If Company IsNot Nothing Then _CompanyIdsList.TryAdd(id, Company)

            End If

        Else
            ' = if company code is code
            If Not _CompanyCodesList.TryGetValue(CompanyCodeOrId, Company) Then

                ' Only one of the two caches is filled per lookup, so a company read once by Id
                ' and once by code is fetched and stored twice.
                Company = _dal.SysCompanies.FirstOrDefault(Function(o) o.Code = CompanyCodeOrId)
                If Company IsNot Nothing Then _CompanyCodesList.TryAdd(CompanyCodeOrId, Company)

            End If

        End If

        ' = if not found or client company, utc time not applyed
        If Company Is Nothing OrElse Company.TypeId = SysCompanyType.Client Then Return False
        ' Reached only for a found non-client company; on the False path Company may still hold a
        ' client-type record, so callers must test the return value rather than Company alone.
        Return True

    End Function

    '' <summary>
    '' Returns Localtime based on supplied server time and companyId.
    '' </summary>
    Public Function GetLocalTime(ServerTime As Date, CompanyCodeOrId As String) As Date

        Dim company As SysCompany = Nothing
        ' Blank, unknown and client-type companies all give Date.MinValue instead of an exception,
        ' so callers must check for that value.
        If Not TryGetCompany(CompanyCodeOrId, company) Then
            Return Date.MinValue
        End If

        ' = add companyid utc offset
        If company.TimeZone Is Nothing Then

            ' Without a company offset the country's TimeZone is used, read by CountryCode through
            ' Find on each call and not cached; TimeZone is in hours, and multiplying by 60 keeps
            ' fractional offsets such as 5.5 exact in minutes.
            Return ServerTime.ToUniversalTime.AddMinutes(CDbl(_dal.SysCountries.Find(company.CountryCode).TimeZone) * 60)

        Else

            ' Example: TimeZone 5.5 gives 330 minutes, so a server time equal to 10:00 UTC becomes
            ' 15:30; ToUniversalTime first converts Local and Unspecified kinds from the server's
            ' zone and leaves a Utc value unchanged.
            Return ServerTime.ToUniversalTime.AddMinutes(CDbl(company.TimeZone) * 60.0)

        End If

    End Function

    '' <summary>
    '' Returns server utc time based on local time and companyId.
    '' </summary>
    Public Function GetUTCTime(LocalTime As Date, CompanyCodeOrID As String) As Date

        Dim company As SysCompany = Nothing
        ' Same Date.MinValue result as GetLocalTime for blank, unknown or client-type companies.
        If Not TryGetCompany(CompanyCodeOrID, company) Then
            Return Date.MinValue
        End If

        ' = if company time zone is defined
        If company.TimeZone IsNot Nothing Then

            ' Subtracts the offset that GetLocalTime adds, so local 15:30 with TimeZone 5.5 gives
            ' 10:00; LocalTime is used as given with no Kind conversion, and the result keeps the
            ' input's Kind.
            Return LocalTime.AddMinutes((-CDbl(company.TimeZone)) * 60.0)

        Else

            ' Country fallback as in GetLocalTime; a negative offset such as -3 adds 180 minutes
            ' here.
            Return LocalTime.AddMinutes(-CDbl(_dal.SysCountries.Find(company.CountryCode).TimeZone) * 60.0)

        End If

    End Function

    '' <summary>
    '' Returns True if PIN code is validated else False
    '' </summary>
    Public Function ValidateCompanyPinCode(CompanyCodeOrId As String, PinCode As String) As Boolean

        ' A blank PIN is rejected before the company lookup, so it costs no database read; a
        ' company with no stored PIN can never validate, and both sides are lowercased with the
        ' current culture, making the match case-insensitive.
        Dim company As SysCompany = Nothing

        ' = if pin code is not defined
        If String.IsNullOrWhiteSpace(PinCode) Then Return False

        ' = if company is not found
        If Not TryGetCompany(CompanyCodeOrId, company) Then Return False

        ' = if company pin is not defined
        If String.IsNullOrWhiteSpace(company.PIN) Then Return False

        ' = if company pin do not match
        If Not company.PIN.ToLower = PinCode.ToLower Then Return False

        ' Reached only for a non-client company whose stored PIN equals the given one ignoring
        ' case.
        Return True

    End Function

    ''' <summary>
    ''' Builds a flat list standing for a tree, with region header rows, country header rows and
    ''' company rows, sorted so each company follows its country and each country its region. "*"
    ''' means no restriction; any other value is a comma-separated list whose entries are matched
    ''' directly against region Ids and country codes, while companies are limited to the Ids
    ''' GetAllowedCompanies returns for the whole string.
    ''' </summary>
    Public Function GetCompanyTree(AccessCode As String) As IEnumerable(Of SysCompanyTreeItem)

        ' Receives the "(The World)" root only in the unrestricted case, then one rebuilt row per
        ' working row.
        Dim result As New List(Of SysCompanyTreeItem)

        ' = get allowed entities by access obj.
        ' = used to filter companies and limit company list
        Dim ent As SysAllowedEntities = Nothing

        ' Working rows carry RegionId and CountryCode so the sort key can be built; those two
        ' fields are not copied into the returned rows.
        Dim companyBaseList As List(Of SysCompanyTreeItem) = Nothing
        Dim regionBaseList As List(Of SysCompanyTreeItem) = Nothing
        Dim countryBaseList As List(Of SysCompanyTreeItem) = Nothing

        ' Only the exact string "*" skips filtering; in both branches companies need AccessLevel
        ' above zero and a non-client type, and countries need an AdministrativeRegionId to get a
        ' header. In the limited branch a region or country header appears only when its Id or
        ' code is itself an entry of the list, so a company can appear without its headers. Codes
        ' IsNumeric accepts are dropped after ToList, because that function runs in memory rather
        ' than inside the database query.
        If AccessCode <> "*" Then

            ' = limited access

            Dim entAll As String() = Split(AccessCode, ",")

            ' = get list of acceessed entities
            ent = GetAllowedCompanies(AccessCode)

            ' = server companies list subtree branch
            companyBaseList = (From _r In _dal.SysCompanies.Include(Function(o) o.Country)
                               Where ent.EntityIds.Contains(_r.Id) And
                                     _r.AccessLevel > 0 And
                                     _r.TypeId <> SysCompanyType.Client).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                             .AccessCode = _r.Code.ToUpper,
                                                                             .Name = _r.Code,
                                                                             .RegionId = _r.Country.AdministrativeRegionId,
                                                                             .CountryCode = _r.CountryCode,
                                                                             .Id = _r.Id,
                                                                             .Entity = _r.Code.ToUpper
                                                                         }).ToList.Where(Function(o) Not IsNumeric(o.Entity)).ToList

            ' = server regions list sub-tree branch
            regionBaseList = (From _r In _dal.SysAdministrativeRegions
                              Where entAll.Contains(_r.Id)).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                       .AccessCode = _r.Id,
                                                                       .Name = String.Concat("---------- ", _r.Name, " --"),
                                                                       .RegionId = _r.Id,
                                                                       .CountryCode = "",
                                                                       .Id = 0,
                                                                       .Entity = ""
                                                                   }).ToList

            ' = server country list sub-tree branch
            countryBaseList = (From _r In _dal.SysCountries
                               Where entAll.Contains(_r.Code) And
                                     _r.AdministrativeRegionId.HasValue).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                    .AccessCode = _r.Code,
                                                                                    .Name = String.Concat("---------- ", _r.Name, " --"),
                                                                                    .RegionId = _r.AdministrativeRegionId,
                                                                                    .CountryCode = _r.Code,
                                                                                    .Id = 0,
                                                                                    .Entity = ""
                                                                                }).ToList

        Else

            'their is no access restriction

            result.Add(New SysCompanyTreeItem With {.AccessCode = "*", .Id = 0, .Name = "(The World)"})

            ' = server regions list sub-tree branch
            regionBaseList = (From _r In _dal.SysAdministrativeRegions).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                   .AccessCode = _r.Id,
                                                                                   .Name = String.Concat("---------- ", _r.Name, " --"),
                                                                                   .RegionId = _r.Id,
                                                                                   .CountryCode = "",
                                                                                   .Id = 0,
                                                                                   .Entity = ""
                                                                               }).ToList

            ' = server country list sub-tree branch
            countryBaseList = (From _r In _dal.SysCountries
                               Where _r.AdministrativeRegionId.HasValue).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                    .AccessCode = _r.Code,
                                                                                    .Name = String.Concat("---------- ", _r.Name, " --"),
                                                                                    .RegionId = _r.AdministrativeRegionId,
                                                                                    .CountryCode = _r.Code,
                                                                                    .Id = 0,
                                                                                    .Entity = ""
                                                                                }).ToList

            ' = server companies list sub-tree branch
            companyBaseList = (From _r In _dal.SysCompanies.Include(Function(o) o.Country)
                               Where _r.AccessLevel > 0 And
                                     _r.TypeId <> SysCompanyType.Client).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                    .AccessCode = _r.Code.ToUpper,
                                                                                    .Name = _r.Code,
                                                                                    .RegionId = _r.Country.AdministrativeRegionId,
                                                                                    .CountryCode = _r.CountryCode,
                                                                                    .Id = _r.Id,
                                                                                    .Entity = _r.Code.ToUpper
                                                                                }).ToList.Where(Function(o) Not IsNumeric(o.Entity)).ToList
        End If

        ' = assemble companies into sub-tree branch
        companyBaseList.AddRange(countryBaseList)
        ' Headers are appended after the companies; their place in this list does not matter
        ' because the final OrderBy sorts everything by Code.
        companyBaseList.AddRange(regionBaseList)

        For Each m_tree In companyBaseList

            ' A missing RegionId becomes 0, so such rows sort under the key prefix "00".
            Dim regionID As Integer = CInt(If(m_tree.RegionId, 0))

            ' Code is the sort key: region number padded to at least two digits, then country
            ' code, then upper-cased company code. Example with region 7, country "DE" and company
            ' "acme": region row "07", country row "07DE", company row "07DEACME", so each header
            ' sorts just before the rows that extend its key.
            result.Add(New SysCompanyTreeItem() With {
                                              .AccessCode = m_tree.AccessCode,
                                              .Code = String.Concat(regionID.ToString("D2"), m_tree.CountryCode, m_tree.Entity),
                                              .Entity = m_tree.Entity,
                                              .Id = m_tree.Id,
                                              .Name = m_tree.Name
                                          })
        Next

        ' OrderBy is deferred, so sorting happens when the caller enumerates the result.
        Return result.OrderBy(Function(o) o.Code)

    End Function

    '' <summary>
    '' Gets list of access to companies flowing by specified access code.
    '' </summary>
    '' <param name="AccessCode">Optional. Default wild card (*) accepted. Config.ADMIN access is accepted.</param>
    Public Function GetAllowedCompaniesQuery(AccessCode As String, ReturnAs As ReturnAllowedCompaniesAs, ParamArray Member As String()) As SearchQuery

        ' Supplies GlobalAccess plus the allowed EntityIds and EntityCodes for the access code.
        Dim entities As SysAllowedEntities = GetAllowedCompanies(AccessCode)

        Dim result As New SearchQuery

        ' Global access returns a SearchQuery with no conditions; so does an empty Member list
        ' even for restricted access, so callers must pass at least one member name to get
        ' filtering.
        If Not entities.GlobalAccess Then

            ' Adds one EqualsToList condition per member name, each carrying the whole allowed
            ' list; members "CompanyId" and "OwnerId" in Id mode give two conditions with the same
            ' Id array.
            For Each MemberName In Member

                Select Case ReturnAs

                    Case ReturnAllowedCompaniesAs.Code

                        result.Conditions.Add(New SearchCondition(New FilterByOptions(MemberName, FilterByOptions.FilterOperatorOptions.EqualsToList, entities.EntityCodes.ToArray)))

                    Case ReturnAllowedCompaniesAs.Id

                        result.Conditions.Add(New SearchCondition(New FilterByOptions(MemberName, FilterByOptions.FilterOperatorOptions.EqualsToList, entities.EntityIds.ToArray)))

                    ' Reached only when filtering applies, Member is non-empty and ReturnAs is
                    ' neither Code nor Id.
                    Case Else

                        ' = not implemented return type
                        Throw New NotImplementedException

                End Select

            Next

        End If

        Return result

    End Function

#Region "IPv4 range methods"

    ''' <summary>
    ''' Runs the range query at once and returns the materialized list.
    ''' </summary>
    Public Function GetCompaniesByIpv4Range(IPAddress As IPAddress) As IEnumerable(Of SysCompany)
        Return Me.GetCompaniesByIpv4RangeQry(IPAddress).ToList
    End Function

    ''' <summary>
    ''' Expects an IPv4 address; range bounds are compared inclusively and the returned query stays
    ''' unexecuted until enumerated.
    ''' </summary>
    Public Function GetCompaniesByIpv4RangeQry(IPAddress As IPAddress) As DbQuery(Of SysCompany)

        ' = get address byte array reversed
        Dim addr As Byte() = IPAddress.GetAddressBytes.Reverse.ToArray
        Dim addrLng As Long = BitConverter.ToUInt32(addr, 0)

        ' Yields one company per matching range row, so a company with several ranges that contain
        ' the address appears once for each.
        Return (From _r In _dal.DbContext.Set(Of SysCompanyIpv4Range)() Where _r.Ipv4From <= addrLng AndAlso _r.Ipv4To >= addrLng Select _r.Company)

    End Function

    ''' <summary>
    ''' Same query as GetCompaniesByIpv4Range, materialized without blocking.
    ''' </summary>
    Public Async Function GetCompaniesByIpv4RangeAsync(IPAddress As IPAddress) As Task(Of IEnumerable(Of SysCompany))
        Return Await Me.GetCompaniesByIpv4RangeQry(IPAddress).ToListAsync
    End Function

#End Region

#Region "async signatures"

    ''' <summary>
    ''' Async form of TryGetCompany that returns the record and the flag together in a CallResponse;
    ''' it reads and fills the same two shared caches.
    ''' </summary>
    Public Async Function TryGetCompanyAsync(CompanyCodeOrId As String) As Task(Of CallResponse(Of SysCompany))


        If String.IsNullOrWhiteSpace(CompanyCodeOrId) Then
            ' Blank input gives Result False with no object and no cache or database access.
            Return New CallResponse(Of SysCompany) With {.ResultObject = Nothing, .Result = False}
        End If

        Dim Company As SysCompany = Nothing

        ' = if company code is id
        Dim id As Integer
        If Integer.TryParse(CompanyCodeOrId, id) Then

            If Not _CompanyIdsList.TryGetValue(id, Company) Then

                ' As in the sync version, a miss caches nothing, so unknown Ids hit the database
                ' each time.
                Company = Await _dal.SysCompanies.FindAsync(id)
                If Company IsNot Nothing Then _CompanyIdsList.TryAdd(id, Company)

            End If

        Else
            ' = if company code is code
            If Not _CompanyCodesList.TryGetValue(CompanyCodeOrId, Company) Then

                ' Same rule as the sync lookup: only the code cache is filled, keyed by the
                ' caller's exact string.
                Company = Await _dal.SysCompanies.FirstOrDefaultAsync(Function(o) o.Code = CompanyCodeOrId)
                If Company IsNot Nothing Then _CompanyCodesList.TryAdd(CompanyCodeOrId, Company)

            End If

        End If

        ' = if not found or client company, utc time not applyed
        If Company Is Nothing OrElse
           Company.TypeId = SysCompanyType.Client Then Return New CallResponse(Of SysCompany) With {.ResultObject = Company, .Result = False}

        ' Result is True only for a found non-client company; the client path just above still
        ' returns the record in ResultObject with Result False.
        Return New CallResponse(Of SysCompany) With {.ResultObject = Company, .Result = True}
    End Function

    '' <summary>
    '' Returns Localtime based on supplied server time and companyId.
    '' </summary>
    Public Async Function GetLocalTimeAsync(ServerTime As Date, CompanyCodeOrId As String) As Task(Of Date)

        Dim company As SysCompany = Nothing
        ' The company lookup here is the synchronous TryGetCompany, so a cache miss blocks on the
        ' database; only the country fallback is awaited.
        If Not TryGetCompany(CompanyCodeOrId, company) Then
            Return Date.MinValue
        End If

        ' = add companyid utc offset
        If company.TimeZone Is Nothing Then

            Dim itm As SysCountry = Await _dal.SysCountries.FindAsync(company.CountryCode)
            ' Same hours-to-minutes arithmetic as GetLocalTime, using the country offset.
            Return ServerTime.ToUniversalTime.AddMinutes(CDbl(itm.TimeZone) * 60)

        Else

            Return ServerTime.ToUniversalTime.AddMinutes(CDbl(company.TimeZone) * 60.0)

        End If

    End Function

    '' <summary>
    '' Returns server utc time based on local time and companyId.
    '' </summary>
    Public Async Function GetUTCTimeAsync(LocalTime As Date, CompanyCodeOrID As String) As Task(Of Date)

        Dim company As SysCompany = Nothing
        ' Uses the synchronous lookup as GetLocalTimeAsync does, with the same Date.MinValue
        ' result on failure.
        If Not TryGetCompany(CompanyCodeOrID, company) Then
            Return Date.MinValue
        End If

        ' = if company time zone is defined
        If company.TimeZone IsNot Nothing Then

            Return LocalTime.AddMinutes((-CDbl(company.TimeZone)) * 60.0)

        Else

            Dim itm As SysCountry = Await _dal.SysCountries.FindAsync(company.CountryCode)
            ' Country fallback; subtracting a negative offset moves the time forward.
            Return LocalTime.AddMinutes(-CDbl(itm.TimeZone) * 60.0)

        End If

    End Function
    ''' <summary>
    '' Returns True if PIN code is validated else False
    '' </summary>
    Public Async Function ValidateCompanyPinCodeAsync(CompanyCodeOrId As String, PinCode As String) As Task(Of Boolean)

        Dim company As SysCompany = Nothing

        ' = if pin code is not defined
        If String.IsNullOrWhiteSpace(PinCode) Then Return False

        ' = if company is not found
        Dim q = Await TryGetCompanyAsync(CompanyCodeOrId)

        ' ResultObject is read before Result is checked; for a client-type company it holds the
        ' record, but the next line still rejects it.
        company = q.ResultObject

        If Not q.Result Then Return False

        ' = if company pin is not defined
        If String.IsNullOrWhiteSpace(company.PIN) Then Return False

        ' = if company pin do not match
        If Not company.PIN.ToLower = PinCode.ToLower Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Async twin of GetCompanyTree with the same filtering, sort keys and ordering.
    ''' </summary>
    Public Async Function GetCompanyTreeAsync(AccessCode As String) As Task(Of IEnumerable(Of SysCompanyTreeItem))

        Dim result As New List(Of SysCompanyTreeItem)

        ' = get allowed entities by access obj.
        ' = used to filter companies and limit company list
        Dim ent As SysAllowedEntities = Nothing

        Dim companyBaseList As List(Of SysCompanyTreeItem) = Nothing
        Dim regionBaseList As List(Of SysCompanyTreeItem) = Nothing
        Dim countryBaseList As List(Of SysCompanyTreeItem) = Nothing

        ' Only the exact "*" takes the unrestricted branch; anything else is split on commas.
        If AccessCode <> "*" Then

            ' = limited access

            Dim entAll As String() = Split(AccessCode, ",")

            ' = get list of acceessed entities
            ent = Await GetAllowedCompaniesAsync(AccessCode)

            ' = server companies list subtree branch
            companyBaseList = Await (From _r In _dal.SysCompanies.Include(Function(o) o.Country)
                                     Where ent.EntityIds.Contains(_r.Id) And
                                           _r.AccessLevel > 0 And
                                           _r.TypeId <> SysCompanyType.Client).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                          .AccessCode = _r.Code.ToUpper,
                                                                                          .Name = _r.Code,
                                                                                          .RegionId = _r.Country.AdministrativeRegionId,
                                                                                          .CountryCode = _r.CountryCode,
                                                                                          .Id = _r.Id,
                                                                                          .Entity = _r.Code.ToUpper
                                                                                      }).ToListAsync

            ' IsNumeric cannot become part of the database query, so the numeric-code filter runs
            ' here on the fetched list.
            companyBaseList = companyBaseList.Where(Function(o) Not IsNumeric(o.Entity)).ToList

            ' = server regions list sub-tree branch
            regionBaseList = Await (From _r In _dal.SysAdministrativeRegions
                                    Where entAll.Contains(_r.Id)).Select(Function(_r) New SysCompanyTreeItem() With {
                                                               .AccessCode = _r.Id,
                                                               .Name = String.Concat("---------- ", _r.Name, " --"),
                                                               .RegionId = _r.Id,
                                                               .CountryCode = "",
                                                               .Id = 0,
                                                               .Entity = ""
                                                           }).ToListAsync

            ' = server country list sub-tree branch
            countryBaseList = Await (From _r In _dal.SysCountries
                                     Where entAll.Contains(_r.Code) And
                                           _r.AdministrativeRegionId.HasValue).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                          .AccessCode = _r.Code,
                                                                                          .Name = String.Concat("---------- ", _r.Name, " --"),
                                                                                          .RegionId = _r.AdministrativeRegionId,
                                                                                          .CountryCode = _r.Code,
                                                                                          .Id = 0,
                                                                                          .Entity = ""
                                                                                      }).ToListAsync

        Else

            ' = their is no access restriction

            result.Add(New SysCompanyTreeItem With {.AccessCode = "*", .Id = 0, .Name = "(The World)"})

            ' = server regions list sub-tree branch
            regionBaseList = Await (From _r In _dal.SysAdministrativeRegions).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                         .AccessCode = _r.Id,
                                                                                         .Name = String.Concat("---------- ", _r.Name, " --"),
                                                                                         .RegionId = _r.Id,
                                                                                         .CountryCode = "",
                                                                                         .Id = 0,
                                                                                         .Entity = ""
                                                                                     }).ToListAsync

            ' = server country list sub-tree branch
            countryBaseList = Await (From _r In _dal.SysCountries
                                     Where _r.AdministrativeRegionId.HasValue).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                          .AccessCode = _r.Code,
                                                                                          .Name = String.Concat("---------- ", _r.Name, " --"),
                                                                                          .RegionId = _r.AdministrativeRegionId,
                                                                                          .CountryCode = _r.Code,
                                                                                          .Id = 0,
                                                                                          .Entity = ""
                                                                                      }).ToListAsync

            ' = server companies list sub-tree branch
            companyBaseList = Await (From _r In _dal.SysCompanies.Include(Function(o) o.Country)
                                     Where _r.AccessLevel > 0 And
                                           _r.TypeId <> SysCompanyType.Client).Select(Function(_r) New SysCompanyTreeItem() With {
                                                                                          .AccessCode = _r.Code.ToUpper,
                                                                                          .Name = _r.Code,
                                                                                          .RegionId = _r.Country.AdministrativeRegionId,
                                                                                          .CountryCode = _r.CountryCode,
                                                                                          .Id = _r.Id,
                                                                                          .Entity = _r.Code.ToUpper
                                                                                      }).ToListAsync

            ' Same in-memory numeric-code filter for the unrestricted branch.
            companyBaseList = companyBaseList.Where(Function(o) Not IsNumeric(o.Entity)).ToList

        End If

        ' = assemble companies into sub-tree branch
        companyBaseList.AddRange(countryBaseList)
        companyBaseList.AddRange(regionBaseList)

        For Each m_tree In companyBaseList

            Dim regionID As Integer = CInt(If(m_tree.RegionId, 0))

            ' Same sort key as the sync version: padded region number, country code, company code.
            result.Add(New SysCompanyTreeItem() With {
                .AccessCode = m_tree.AccessCode,
                .Code = String.Concat(regionID.ToString("D2"), m_tree.CountryCode, m_tree.Entity),
                .Entity = m_tree.Entity,
                .Id = m_tree.Id,
                .Name = m_tree.Name
            })
        Next

        ' Sorting is deferred until the caller enumerates the result.
        Return result.OrderBy(Function(o) o.Code)

    End Function

    '' <summary>
    '' Gets list of access to companies flowing by specified access code.
    '' </summary>
    '' <param name="AccessCode">Optional. Default wild card (*) accepted. Config.ADMIN access is accepted.</param>
    Public Async Function GetAllowedCompaniesQueryAsync(AccessCode As String, ReturnAs As ReturnAllowedCompaniesAs, ParamArray Member As String()) As Task(Of SearchQuery)

        ' Supplies GlobalAccess and the allowed Ids and codes without blocking.
        Dim entities As SysAllowedEntities = Await GetAllowedCompaniesAsync(AccessCode)

        Dim result As New SearchQuery

        ' Global access or an empty Member list leaves the query with no conditions, exactly as in
        ' the sync version.
        If Not entities.GlobalAccess Then

            For Each MemberName In Member

                Select Case ReturnAs

                    Case ReturnAllowedCompaniesAs.Code

                        result.Conditions.Add(New SearchCondition(New FilterByOptions(MemberName, FilterByOptions.FilterOperatorOptions.EqualsToList, entities.EntityCodes.ToArray)))

                    Case ReturnAllowedCompaniesAs.Id

                        result.Conditions.Add(New SearchCondition(New FilterByOptions(MemberName, FilterByOptions.FilterOperatorOptions.EqualsToList, entities.EntityIds.ToArray)))

                    ' Reached only for a ReturnAs value that is neither Code nor Id, when
                    ' filtering applies and Member is non-empty.
                    Case Else

                        ' = not implemented return type
                        Throw New NotImplementedException

                End Select

            Next

        End If

        Return result

    End Function

#End Region

#End Region

End Class
