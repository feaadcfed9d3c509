''' <summary>
''' Role whose members are users and user groups, kept in sets that start empty.
''' </summary>
Public Class SysMembershipRole
    Inherits SysRole

    Property MemberUsers As ICollection(Of SysUser) = New HashSet(Of SysUser)
    Property MemberGroups As ICollection(Of SysUserGroup) = New HashSet(Of SysUserGroup)
End Class
