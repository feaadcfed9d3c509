Public Class SysServiceLevel
    ''' <summary>
    ''' A Byte, as SysServiceOffering.ServiceLevel that names it.
    ''' </summary>
    Public Property Id As Byte
    Public Property Name As String
End Class
