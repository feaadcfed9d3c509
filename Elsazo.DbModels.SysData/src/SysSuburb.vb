''' <summary>
''' A named suburb holding both the CityId value and the City reference.
''' </summary>
Public Class SysSuburb
    Public Property Id As Int32
    Public Property Name As String
    Public Property CityId As Int32
    Public Property City As SysCity
End Class
