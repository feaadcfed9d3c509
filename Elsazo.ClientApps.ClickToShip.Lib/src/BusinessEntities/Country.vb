Namespace BusinessEntities

    ''' <summary>
    ''' A country as CountryStateService.LoadCountries lists it.
    ''' </summary>
    Public Class Country

    End Class

End Namespace
