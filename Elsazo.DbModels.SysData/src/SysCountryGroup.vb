''' <summary>
''' A named group of countries; Countries starts as an empty HashSet.
''' </summary>
Public Class SysCountryGroup
    Public Property Id As Integer
    Public Property Name As String
    Public Property Countries As ICollection(Of SysCountry) = New HashSet(Of SysCountry)
End Class
