Public Class SysUserActivityType
    ''' <summary>
    ''' A Byte, as SysUserActivity.TypeId that refers to it.
    ''' </summary>
    Property Id As Byte
    Property Name As String
End Class
