''' <summary>
''' Base of the role kinds stored in one table; the RoleType column decides whether a row loads as
''' a SysMembershipRole or a SysAccessLevelRole.
''' </summary>
Public MustInherit Class SysRole
    Property Id As Integer
    Property Name As String
    Property Description As String
    Property RoleEntries As ICollection(Of SysRoleEntry) = New HashSet(Of SysRoleEntry)
End Class
