''' <summary>
''' Activity entry linking a user and an activity type by id, with comments and a timestamp.
''' </summary>
Public Class SysUserActivity
    Property Id As Long
    Property UserId As Integer
    Property TypeId As Byte
    Property Comments As String
    Property TS As Date
    Property User As SysUser
    Property ActivityType As SysUserActivityType
End Class
