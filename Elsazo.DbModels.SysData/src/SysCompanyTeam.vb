''' <summary>
''' Abstract team record with name, code, email, an optional manager and a contact set. A primary
''' team belongs to an optional company. A sub-team points to a parent typed as the base class, so
''' sub-teams can nest under other sub-teams.
''' </summary>
Public MustInherit Class SysCompanyTeam

    Public Property Id As Integer
    Public Property Name As String
    Public Property Code As String
    ''' <summary>
    ''' Starts as an empty set, so contacts can be added without a null check.
    ''' </summary>
    Public Property Contacts As ICollection(Of SysPerson) = New HashSet(Of SysPerson)
    Public Property Manager As SysPerson
    Public Property ManagerId As Integer?
    Public Property Email As String

    Public Property BudgetCategory As String

    Public Property Inactive As Boolean = False


    '*** Navigation Properties ***
    Public Property OtherProperties As ICollection(Of SysTeamOtherProperty) = New HashSet(Of SysTeamOtherProperty)

End Class

Public Class SysCompanyPrimaryTeam
    Inherits SysCompanyTeam

    Public Property Company As SysCompany
    Public Property CompanyId As Integer?

End Class

Public Class SysCompanySubTeam
    Inherits SysCompanyTeam

    Public Property ParentTeam As SysCompanyTeam
    Public Property ParentTeamId As Integer?

End Class
