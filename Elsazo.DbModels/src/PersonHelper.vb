' Loads people and users from the SysDataModel through Entity Framework, for three uses. The first
' fetches a user together with related groups, roles, person and company. The second resolves the
' people who fill a role such as manager, employee or company key person. The third matches an IP
' address against stored IPv4 ranges. GetPersonsByType and its async twin first resolve a company
' when the role needs one, then pick the people by role type. Both throw when nobody is found. The
' network lookups share one query builder that the sync and async readers finish differently.
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Net
Imports Elsazo.DbModels.SysData

Public Class PersonHelper

    ''' <summary>
    ''' Chooses the starting point for GetPersonsByType: ByCompany resolves the company from
    ''' CompanyId, while ByPerson resolves it from PersonId's own company.
    ''' </summary>
    Public Enum KeyPersonLookupMode
        ByCompany
        ByPerson
    End Enum

    ''' <summary>
    ''' Every query in this class runs against this one model instance, so its lifetime bounds how
    ''' long returned entities stay attached.
    ''' </summary>
    Private _dal As SysDataModel
    Public Sub New(SysDataDal As SysDataModel)
        _dal = SysDataDal
    End Sub

    ''' <summary>
    ''' Eager-loads each listed path so callers can walk groups, roles and the person's company,
    ''' country, home page group and branch without further queries; SingleOrDefault returns Nothing
    ''' for an unknown account and throws when two users share the name.
    ''' </summary>
    Public Function GetUserGraph(AccountName As String) As SysUser
        Return _dal _
            .SysUsers _
            .Where(Function(_u) _u.AccountName = AccountName) _
            .Include("Groups") _
            .Include("Groups.Roles") _
            .Include("Person.Company") _
            .Include("Person.Company.Country") _
            .Include("Person.Company.HomePageGroup") _
            .Include("Person.CompanyBranch") _
            .Include("Roles") _
            .Include("Person") _
            .SingleOrDefault
    End Function


    ''' <summary>
    ''' Same include set as GetUserGraph, awaited; keep both lists in step when adding a path.
    ''' </summary>
    Public Async Function GetUserGraphAsync(AccountName As String) As Task(Of SysUser)
        Return Await _dal _
            .SysUsers _
            .Where(Function(_u) _u.AccountName = AccountName) _
            .Include("Groups") _
            .Include("Groups.Roles") _
            .Include("Person.Company") _
            .Include("Person.Company.Country") _
            .Include("Person.Company.HomePageGroup") _
            .Include("Person.CompanyBranch") _
            .Include("Roles") _
            .Include("Person") _
            .SingleOrDefaultAsync
    End Function

    ''' <summary>
    ''' Returns the people who fill PersonType for a person or company. Parameter is read only
    ''' for EMPLOYEE. PersonType must not be Nothing.
    ''' </summary>
    Public Function GetPersonsByType(LookupMode As KeyPersonLookupMode, PersonId As Integer, CompanyId As Integer?, PersonType As String, Parameter As Object) As IEnumerable(Of SysData.SysPerson)
        Dim Company As New SysCompany
        Dim Persons As New List(Of SysPerson)

        ' EMPLOYEE and SELF do not need the company, so only other types look up the person's
        ' company. If neither branch runs, Company stays a new unsaved SysCompany and the country
        ' lookups match against its default CountryCode.
        If LookupMode = KeyPersonLookupMode.ByPerson And Not {"EMPLOYEE", "SELF"}.Contains(PersonType.ToUpper) Then
            Dim Person = _dal.SysPersons.Find(PersonId)
            If Person Is Nothing Then Throw New Exception(String.Format("Could not lookup {0} Company {1} PersonId {2}", PersonType, Company.Name, PersonId))
            ' Single throws when the person's CompanyId matches no company, so a dangling company
            ' reference fails here rather than in the role lookup.
            Company = _dal.SysCompanies.Single(Function(_e) _e.Id = Person.CompanyId)
        ElseIf LookupMode = KeyPersonLookupMode.ByCompany And CompanyId.HasValue Then
            Company = _dal.SysCompanies.Single(Function(_e) _e.Id = CompanyId)
        End If

        Select Case PersonType.ToUpper
            Case "COUNTRY_MANAGER"
                ' Single throws when no country, or more than one, carries the company's
                ' CountryCode.
                Persons.Add(_dal _
                .SysCountries _
                .Where(Function(o) o.Code = Company.CountryCode) _
                .Select(Function(o) o.Manager) _
                .Single)
            ' Same as COUNTRY_MANAGER but takes the manager of the country's administrative
            ' region, one level up.
            Case "REGIONAL_MANAGER"
                Persons.Add(_dal _
                    .SysCountries _
                    .Where(Function(o) o.Code = Company.CountryCode) _
                    .Select(Function(o) o.AdministrativeRegion.Manager) _
                    .Single)
            Case "DIRECT_MANAGER", "DIRECT_MANAGER_IF_LESS_THAN"
                Dim Person As SysPerson
                ' A company has no direct manager, so ByCompany returns the empty list here and
                ' skips the exception at the end; callers see an empty sequence instead.
                If LookupMode = KeyPersonLookupMode.ByCompany Then Return Persons
                Person = _dal.SysPersons.Find(PersonId)
                ' Single throws when no person has the ManagerId; DIRECT_MANAGER_IF_LESS_THAN
                ' takes exactly the same path, so any threshold it implies is left to the caller.
                Persons.Add(_dal.SysPersons.Single(Function(p) p.Id = Person.ManagerId))

                Exit Select
            Case "EMPLOYEE"
                ' The runtime type of Parameter picks the column: an Integer such as 42 matches Id
                ' 42, a Guid matches the Guid column, and a String matches the linked user's
                ' AccountName; any other type adds nobody.
                If TypeOf Parameter Is Integer Then
                    Dim pkid As Integer = Convert.ToInt32(Parameter)
                    Dim Found = _dal.SysPersons.SingleOrDefault(Function(_e) _e.Id = pkid)
                    If Found Is Nothing Then

                        Exit Select
                    Else
                        Persons.Add(Found)
                    End If
                ElseIf TypeOf (Parameter) Is Guid Then
                    ' Rebuilding the Guid from its string form yields the same value; it only
                    ' unboxes Parameter.
                    Dim pkid As New Guid(Parameter.ToString)
                    Dim Found = _dal.SysPersons.SingleOrDefault(Function(_e) _e.Guid = pkid)
                    If Found Is Nothing Then
                        Exit Select
                    Else
                        Persons.Add(Found)
                    End If
                ElseIf TypeOf (Parameter) Is String Then
                    Dim pUsername As String = Parameter.ToString
                    ' Navigates through User, so a person with no linked user can never match a
                    ' name.
                    Dim pPerson = _dal.SysPersons.SingleOrDefault(Function(_e) _e.User.AccountName = pUsername)
                    If pPerson Is Nothing Then
                        Exit Select
                    Else
                        Persons.Add(pPerson)
                    End If
                Else

                    ' Leaving the list empty here is what makes the final count check throw for an
                    ' unsupported Parameter type.
                    Exit Select
                End If

            Case "SELF"
                ' Find returns a person already tracked by the model without a database round
                ' trip; a missing id leaves the list empty so the check below throws.
                Dim Person = _dal.SysPersons.Find(PersonId)
                If Person Is Nothing Then

                Else
                    Persons.Add(Person)
                End If
            Case Else
                ' Any other type is treated as a company key-person code and compared exactly
                ' as passed, not upper-cased. It filters on the company resolved above.
                Persons = (From p In _dal.SysPersons
                       Join c In _dal.DbContext.Set(Of SysCompanyKeyPerson)() On p.Id Equals c.PersonId
                       Where c.Company.Id = Company.Id And c.PersonTypeCode = PersonType
                       Select p).ToList
        End Select

        ' Every path except the ByCompany direct-manager return reaches this check. For EMPLOYEE
        ' and SELF the message shows the blank SysCompany's Name because no company was resolved.
        If Persons.Count = 0 Then
            Throw New Exception(String.Format("Could not lookup {0} Company {1} PersonId {2}", PersonType, Company.Name,
                                              PersonId))
        Else

            Return Persons
        End If
    End Function

    ''' <summary>
    ''' Mirrors GetPersonsByType step for step, with each query awaited. The same lookups throw, the
    ''' ByCompany direct-manager case returns empty, and the closing empty-list exception applies.
    ''' </summary>
    Public Async Function GetPersonsByTypeAsync(LookupMode As KeyPersonLookupMode, PersonId As Integer, CompanyId As Integer?, PersonType As String, Parameter As Object) As Task(Of IEnumerable(Of SysData.SysPerson))
        Dim Company As New SysCompany
        Dim Persons As New List(Of SysPerson)

        If LookupMode = KeyPersonLookupMode.ByPerson And Not {"EMPLOYEE", "SELF"}.Contains(PersonType.ToUpper) Then
            Dim Person = Await _dal.SysPersons.FindAsync(PersonId)
            If Person Is Nothing Then Throw New Exception(String.Format("Could not lookup {0} Company {1} PersonId {2}", PersonType, Company.Name, PersonId))
            Company = Await _dal.SysCompanies.SingleAsync(Function(_e) _e.Id = Person.CompanyId)
        ElseIf LookupMode = KeyPersonLookupMode.ByCompany And CompanyId.HasValue Then
            Company = Await _dal.SysCompanies.SingleAsync(Function(_e) _e.Id = CompanyId)
        End If

        Select Case PersonType.ToUpper
            Case "COUNTRY_MANAGER"
                Dim Manager = Await (_dal _
                .SysCountries _
                .Where(Function(o) o.Code = Company.CountryCode) _
                .Select(Function(o) o.Manager) _
                ).SingleAsync
                Persons.Add(Manager)
            Case "REGIONAL_MANAGER"
                Dim Manager = Await (_dal _
                    .SysCountries _
                    .Where(Function(o) o.Code = Company.CountryCode) _
                    .Select(Function(o) o.AdministrativeRegion.Manager) _
                    ).SingleAsync
                Persons.Add(Manager)
            Case "DIRECT_MANAGER", "DIRECT_MANAGER_IF_LESS_THAN"
                Dim Person As SysPerson
                If LookupMode = KeyPersonLookupMode.ByCompany Then Return Persons
                Person = Await _dal.SysPersons.FindAsync(PersonId)
                Persons.Add(Await _dal.SysPersons.SingleAsync(Function(p) p.Id = Person.ManagerId))

                Exit Select
            Case "EMPLOYEE"
                If TypeOf Parameter Is Integer Then
                    Dim pkid As Integer = Convert.ToInt32(Parameter)
                    Dim Found = Await _dal.SysPersons.SingleOrDefaultAsync(Function(_e) _e.Id = pkid)
                    If Found Is Nothing Then

                        Exit Select
                    Else
                        Persons.Add(Found)
                    End If
                ElseIf TypeOf (Parameter) Is Guid Then
                    Dim pkid As New Guid(Parameter.ToString)
                    Dim Found = Await _dal.SysPersons.SingleOrDefaultAsync(Function(_e) _e.Guid = pkid)
                    If Found Is Nothing Then
                        Exit Select
                    Else
                        Persons.Add(Found)
                    End If
                ElseIf TypeOf (Parameter) Is String Then
                    Dim pUsername As String = Parameter.ToString
                    Dim pPerson = Await _dal.SysPersons.SingleOrDefaultAsync(Function(_e) _e.User.AccountName = pUsername)
                    If pPerson Is Nothing Then
                        Exit Select
                    Else
                        Persons.Add(pPerson)
                    End If
                Else

                    Exit Select
                End If

            Case "SELF"
                Dim Person = Await _dal.SysPersons.FindAsync(PersonId)
                If Person Is Nothing Then

                Else
                    Persons.Add(Person)
                End If
            Case Else
                ' Compares PersonTypeCode with PersonType exactly as passed, as in the sync
                ' version.
                Persons = Await (From p In _dal.SysPersons
                             Join c In _dal.DbContext.Set(Of SysCompanyKeyPerson)() On p.Id Equals c.PersonId
                             Where c.Company.Id = Company.Id And c.PersonTypeCode = PersonType
                             Select p).ToListAsync
        End Select

        If Persons.Count = 0 Then
            Throw New Exception(String.Format("Could not lookup {0} Company {1} PersonId {2}", PersonType, Company.Name,
                                              PersonId))
        Else

            Return Persons
        End If
    End Function

    Public Function GetUserNetworkAccessLevelException(IPAddress As IPAddress) As SysUserNetworkAccessLevelException
        ' FirstOrDefault returns Nothing when no range contains the address; with no ordering, the
        ' database decides which of several overlapping ranges comes back.
        Return GetUserNetworkAccessLevelExceptionQry(IPAddress).FirstOrDefault
    End Function

    Public Function GetUserNetworkAccessLevelExceptionQry(IPAddress As IPAddress) As DbQuery(Of SysUserNetworkAccessLevelException)
        If IPAddress.IsIPv4MappedToIPv6 Then IPAddress = IPAddress.MapToIPv4
        If IPAddress.AddressFamily <> System.Net.Sockets.AddressFamily.InterNetwork Then
            ' Other IPv6 addresses get a query that matches no row, so callers can still compose
            ' on it and the readers return Nothing.
            Return _dal.DbContext.Set(Of SysUserNetworkAccessLevelException)().Where(Function(_r) False)
        End If
        Dim ipn As Long = BitConverter.ToUInt32(IPAddress.GetAddressBytes.Reverse.ToArray, 0)

        ' Both range ends are inclusive, so a range whose Ipv4From equals its Ipv4To covers
        ' exactly one address.
        Return _dal.DbContext.Set(Of SysUserNetworkAccessLevelException)() _
            .Where(Function(_r) _r.Ipv4From <= ipn AndAlso _r.Ipv4To >= ipn)
    End Function

    ''' <summary>
    ''' Shares the query builder with the sync reader, so IPv6 handling and range matching stay
    ''' identical.
    ''' </summary>
    Public Async Function GetUserNetworkAccessLevelExceptionAsync(IPAddress As IPAddress) As Task(Of SysUserNetworkAccessLevelException)
        Return Await GetUserNetworkAccessLevelExceptionQry(IPAddress).FirstOrDefaultAsync
    End Function
End Class
