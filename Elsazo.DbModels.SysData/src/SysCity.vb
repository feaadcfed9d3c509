Public Class SysCity
    Public Property Id As Int32
    Public Property Name As String
    Public Property CountryCode As String
    Public Property Country As SysCountry
    ''' <summary>
    ''' A null StateName means the city has no state.
    ''' </summary>
    Public Property StateName As String
    Public Property State As SysCountryState
    Public Property OtherProperties As ICollection(Of SysCityOtherProperty) = New HashSet(Of SysCityOtherProperty)
End Class
