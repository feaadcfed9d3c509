' Holds a country string and a CountryRecord as one argument object visible only within this
' assembly.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Namespace Services
Friend Class ResolveCountyMethodArgument
        Public Property Country As String
        Public Property CountryRecord As CountryRecord
End Class
End Namespace
