''' <summary>
''' Kinds of SysCityNameVariation rows (its Type byte). Dynamic rows map a misspelt name to its
''' city; they are the corrections the client downloads (type 1). A PhoneticMatch row holds the
''' Metaphone token of a city name; the one Default row of a country names its default city.
''' </summary>
Public Enum CityNameVariationType As Byte
    Dynamic = 1
    PhoneticMatch = 2
    [Default] = 3
End Enum
