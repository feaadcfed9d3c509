''' <summary>
''' Role entry variant that adds only a one-byte function id.
''' </summary>
Public Class SysRoleFileEntry
    Inherits SysRoleEntry
    Property FunctionId As Byte
End Class
