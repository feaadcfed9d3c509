''' <summary>
''' A profit center with an integer Id plus Code, Name and Description.
''' </summary>
Public Class SysProfitCenter
    Public Property Id As Integer
    Public Property Code As String
    Public Property Name As String
    Public Property Description As String
End Class
