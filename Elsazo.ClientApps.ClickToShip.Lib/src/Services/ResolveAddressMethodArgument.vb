' Groups address resolver data and a function response into one argument object visible only
' within this assembly.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

Namespace Services
Friend Class ResolveAddressMethodArgument
        Public Property AddressResolverData As AddressResolverData
        Public Property FunctionResponse As FunctionResponse
End Class
End Namespace
