''' <summary>
''' Holds a global-access flag with entity code and id arrays, both starting empty.
''' </summary>
Public Class SysAllowedEntities
    Property GlobalAccess As Boolean
    Property EntityCodes() As String() = {}
    Property EntityIds() As Integer() = {}
End Class
