''' <summary>
''' Role entry variant that adds no members of its own to its base.
''' </summary>
Public Class SysRoleFolderEntry
    Inherits SysRoleEntry
End Class
