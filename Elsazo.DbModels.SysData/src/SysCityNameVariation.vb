''' <summary>
''' Holds an alternative name for one city, tagged with a Byte type code.
''' </summary>
Public Class SysCityNameVariation
    Public Property Id As Int32
    Public Property Name As String
    Public Property CityId As Int32
    Public Property City As SysCity
    Public Property Type As Byte
End Class
