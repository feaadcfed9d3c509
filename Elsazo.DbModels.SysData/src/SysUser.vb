''' <summary>
''' User account with a name, an access code, an inactive flag, and optional verification token and
''' approved-terms values. It links to a person, groups, membership roles and a network access level
''' by byte id, and its collections start empty.
''' </summary>
Public Class SysUser
    ' Primitive properties
    Property Id As Integer
    Property AccountName As String
    Property AccessCode As String
    Property Inactive As Boolean
    Property VerificationTokenGuid As Nullable(Of Guid)
    Property ApprovedTandC As Nullable(Of Integer)
    ' Navigation properties
    Property Person As SysPerson
    Property Groups As ICollection(Of SysUserGroup) = New HashSet(Of SysUserGroup)
    Property Roles As ICollection(Of SysMembershipRole) = New HashSet(Of SysMembershipRole)
    Property NetworkAccessLevelId As Byte
    Property NetworkAccessLevel As SysUserNetworkAccessLevel
End Class
