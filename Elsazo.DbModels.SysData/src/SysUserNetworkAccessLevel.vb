''' <summary>
''' Pairs a Byte Id, so 0 to 255, with a name.
''' </summary>
Public Class SysUserNetworkAccessLevel
    Public Property Id() As Byte
    Public Property Name() As String
End Class
