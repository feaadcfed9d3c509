''' <summary>
''' Person record with names, phone numbers, job data and audit stamps. It links to a company, and
''' optionally to a team, a branch and a country. It also links to a user and a set of tags. Manager
''' is another SysPerson, so people can form a reporting chain.
''' </summary>
Public Class SysPerson
    Public Property Id As Integer
    Public Property Guid As Guid
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property DisplayName As String
    Public Property City As String
    Public Property Address As String
    Public Property Phone As String
    Public Property Phone2 As String
    Public Property Fax As String
    Public Property MobilePhone As String
    Public Property HomePhone As String
    Public Property TelExt As String
    Public Property TelExtForwardingProvider As Integer
    Public Property TelExtForwardingID As String

    Public Property TelPrivateExt As String
    Public Property Title As String
    Public Property Department As String
    Public Property CompanyTeamId As Integer?
    Public Property CompanyTeam As SysCompanyTeam
    Public Property Email As String
    Public Property Email2 As String
    Public Property EmploymentStatus As Integer
    ''' <summary>
    ''' Set from the local clock when the object is constructed, so a new person gets a stamp even
    ''' if the caller never sets one; any later assignment replaces it.
    ''' </summary>
    Public Property CreatedDate As Date = Date.Now
    Public Property CreatedBy As String
    Public Property ModifiedDate As Date?
    Public Property ModifiedBy As String
    Public Property OptionFlags As Integer
    Public Property LastActiveDate As Date?
    Public Property JobFamily As String
    Public Property GradeCode As String
    Public Property Country As SysCountry
    Public Property CountryCode As String
    ''' <summary>
    ''' Note: This is redundant in the relationship with Branch, which already has Company. 
    ''' This is useful for setup Role/Access
    ''' </summary>
    Public Property Company As SysCompany
    ''' <summary>
    ''' Unlike the other Id links here, this one is not nullable, so an unset value reads as zero
    ''' rather than Nothing.
    ''' </summary>
    Public Property CompanyId As Integer
    Public Property CompanyBranch As SysCompanyBranch
    Public Property CompanyBranchId As Integer?
    Public Property Manager As SysPerson
    Public Property ManagerId As Integer?
    Public Property User As SysUser
    ''' <summary>
    ''' Starts as an empty set, so tags can be added straight away.
    ''' </summary>
    Public Property Tags As ICollection(Of SysPersonTag) = New HashSet(Of SysPersonTag)

    Public Property HrId As Integer?

    Public Property HiringDate As DateTime?

    Public Property Nationality As String

    Public Property CostCenter As String
End Class
