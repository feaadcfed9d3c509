''' <summary>
''' Group with an integer id, a name and a Guid, holding users and membership roles in sets that
''' start empty.
''' </summary>
Public Class SysUserGroup
    Property Id As Integer
    Property Name As String
    Property GroupGUID As Guid
    Property Users As ICollection(Of SysUser) = New HashSet(Of SysUser)
    Property Roles As ICollection(Of SysMembershipRole) = New HashSet(Of SysMembershipRole)
End Class
