''' <summary>
''' A named group whose HomePages collection starts as an empty HashSet.
''' </summary>
Public Class SysHomePageGroup
    Property Id As Integer
    Property Name As String
    Property HomePages As ICollection(Of SysHomePage) = New HashSet(Of SysHomePage)
End Class
