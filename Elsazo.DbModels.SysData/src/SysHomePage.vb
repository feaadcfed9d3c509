''' <summary>
''' A named home page with a Url and the HomePageGroupID integer.
''' </summary>
Public Class SysHomePage
    Property Id As Integer
    Property HomePageGroupID As Integer
    Property Name As String
    Property Url As String
End Class
