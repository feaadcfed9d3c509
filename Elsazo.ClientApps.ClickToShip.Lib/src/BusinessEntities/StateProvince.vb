Namespace BusinessEntities

    ''' <summary>
    ''' A state or province as CountryStateService.LoadStateProvinces lists it.
    ''' </summary>
    Public Class StateProvince

    End Class

End Namespace
