''' <summary>
''' A zone with a string Code and Description; its Countries start as an empty set.
''' </summary>
Public Class SysGeoZone
    Public Property Code As String
    Public Property Description As String
    Public Property Countries As ICollection(Of SysCountry) = New HashSet(Of SysCountry)
End Class
