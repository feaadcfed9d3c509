''' <summary>
''' SysCompany, An independent company, a legal entity involved in any kind of transaction
''' </summary>
Public Class SysCompany
    ''' <summary>
    ''' Every collection property starts as an empty HashSet, so a new instance never holds
    ''' Nothing there, and adding the same object twice keeps only one entry.
    ''' </summary>
    Public Property Id As Integer

    Public Property Code As String

    Public Property Name As String

    Public Property Description As String

    ' 'Type' contains more details about the Company such as (Customer, Supplier, Real customer). 'Various types is allowed.
    ' If the enterprise has other property values allowed, add them in 'Other properties', not in this list.
    ' A bussiness Combination of comany type, Country,Other properites ...will define a company template
    Public Property Type As SysCompanyType

    ''' <summary>
    ''' TypeId is a Byte, so it holds only 0 to 255; a larger value overflows when assigned.
    ''' </summary>
    Public Property TypeId As Byte

    ' One company may have various branches
    ' A brach itself should be viewed as a company, buisness transactions relies on branches, not companies directly.
    ' The branch 'Head Office' of company will be created automatically when a company is created
    ' new branches can also be created later on by the company. 
    ' Branches exist even for people related companies, (i.e for a firm it may represent: department, branch, ..), 
    ' so a firm can have more that one branch. But transactions always happen inside branches.
    ' A type list can be created in 'branch type table', so that Head Office is distinguished from departments, branches

    ' If a Customer, a supplier, Shipper, or said associate is known normally by other names, 
    ' list those other entries in Child table (SysCompanyOtherProperty). Their type can be 'Trade partner name', ...

    Public Property AccessLevel As Integer 'Assigned automatically at company creation

    'A computer may be registered to access a data for a specific page group
    Public Property HomePageGroupId As Integer?
    ''' <summary>
    ''' HomePageGroupId is nullable, so a company may have no home page group.
    ''' </summary>
    Public Property HomePageGroup As SysHomePageGroup


    Public Property Manager As SysPerson

    ''' <summary>
    ''' Nothing here means no manager is set; this key is separate from each branch's ManagerId.
    ''' </summary>
    Public Property ManagerId As Integer? 
    ' A manager should be the manger of the head office branch or company, and not managers of departments or branches

    Public Property Branches As ICollection(Of SysCompanyBranch) = New HashSet(Of SysCompanyBranch)

    ' A company can be divided into various teams, each team may be assigned specific business type(s) it can handle
    Public Property Teams As ICollection(Of SysCompanyPrimaryTeam) = New HashSet(Of SysCompanyPrimaryTeam)


    ' A list of people working for this company
    Public Property Contacts As ICollection(Of SysPerson) = New HashSet(Of SysPerson)

    ' A list of Suppliers of this company
    Public Property Suppliers As ICollection(Of SysCompanySupplier) = New HashSet(Of SysCompanySupplier)

    ' The port(s) the company registered to handle
    Public Property CountryPorts As ICollection(Of SysCountryPort) = New HashSet(Of SysCountryPort)

    ' Other Properties of this company, such as other names trading with (Customer, Supplier), Related Brands, 
    Public Property OtherProperties As ICollection(Of SysCompanyOtherProperty) = New HashSet(Of SysCompanyOtherProperty)

    ''' <summary>
    ''' Nothing means no time zone is recorded; Decimal allows values that are not whole
    ''' numbers.
    ''' </summary>
    Public Property TimeZone As Nullable(Of Decimal)

    ' Legal name of the company
    Public Property LegalName As String

    ' Reference names, any other name, ...
    ' this fields can be useful also for encryption, to permit one access data by passwor record owner only knows
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String

    ' What is PIN Number? see http://www.companycheck.co.uk/VATPINnumber
    Public Property PIN As String

    ''' <summary>
    ''' Nothing when the company has no CRM customer record.
    ''' </summary>
    Public Property CRMCustomerId As Integer?

    'VOIP extension for phone call identification
    Public Property VOIPExtension As String


    ' CompanyExpress Foreign Keys
    ' Main location of the company
    Public Property AdministrativeRegion As SysAdministrativeRegion
    ''' <summary>
    ''' Nullable, so the company may have no administrative region.
    ''' </summary>
    Public Property AdministrativeRegionId As Integer?
    ' Country code, small table with percentage across different regions of the World 
    ' and overall for the given country. This table should be filled by the administrator.
    Public Property CountryCode As String ' See Notes on Sys_AdministrativeRegions.vb for more details
    ''' <summary>
    ''' Nothing in this class keeps CountryCode and Country in step, so set both together.
    ''' </summary>
    Public Property Country As SysCountry ' See Notes on Sys_AdministrativeRegions.vb for more details

    Public Property Address As SysAddress ' - This can be in offline data, not online in Database

    Public Property BusinessWeek As SysBusinessWeek

    ''' <summary>
    ''' New companies start active.
    ''' </summary>
    Public Property Inactive As Boolean = False
End Class

''' <summary>
''' SysCompanyBranch -- One company may have various branches, each branch has it's own address (in online DB or offline DB)
''' </summary>
Public Class SysCompanyBranch
    ''' <summary>
    ''' This class does not override Equals or GetHashCode, so a company's Branches set compares
    ''' branches by reference: two instances with the same Id are both kept.
    ''' </summary>
    Public Property Id As Integer

    Public Property Name As String
    ' A company always has a head, branch office (for firms). 
    ' When a company is created, its head office branch is created automatically, 
    ' the type of this branch is head office, this branch can't be deleted

    Public Property CompanyId As Integer
    ''' <summary>
    ''' CompanyId is a non-nullable Integer, so every branch carries a company key; it is 0
    ''' until assigned.
    ''' </summary>
    Public Property Company As SysCompany ' the company this branch belongs to.

    'One contact person, the manager of this branch
    Public Property Contacts As ICollection(Of SysPerson) = New HashSet(Of SysPerson)
    ' The following manager is different from the 'CompanyBrancheTypes.ManagerId'. The later is always the manager of the branch he is 
    ' representing, no matter if it is swhitched to other branch; and by default it is the manager of the head office branch,
    ' while 'Manager' in this table represent the current manager of the current branch. Normally it should look to be the Mananger combobox 
    ' in properties forms. And users are able to select one manager from the employees list.
    ' A manager should be manager of a branch and not a department

    Public Property Types As ICollection(Of SysCompanyBranchType) = New HashSet(Of SysCompanyBranchType)
    ''' <summary>
    ''' This manager is set per branch and is not tied to SysCompany.ManagerId by anything in
    ''' this class.
    ''' </summary>
    Public Property Manager As SysPerson
    ''' <summary>
    ''' Nothing means the branch has no current manager.
    ''' </summary>
    Public Property ManagerId As Integer?

    Public Property Address As SysAddress ' - This can be in offline data, not online in Database

    Public Property BusinessWeek As SysBusinessWeek ' - This can be in offline data, not online in Database

    ''' <summary>
    ''' New branches start active.
    ''' </summary>
    Public Property Inactive As Boolean = False

    ' Other Properties of this company, such as other names trading with (Customer, Supplier), Related Brands, 
    Public Property OtherProperties As ICollection(Of SysBranchOtherProperty) = New HashSet(Of SysBranchOtherProperty)
End Class
