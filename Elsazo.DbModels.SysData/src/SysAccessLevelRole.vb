''' <summary>
''' Role variant that adds its access levels as one string value.
''' </summary>
Public Class SysAccessLevelRole
    Inherits SysRole
    Property AccessLevels As String
End Class
