Imports Elsazo.ClientApps.ClickToShip.Lib.Enums

Namespace BusinessEntities
    ''' <summary>
    ''' The COD currencies the service allows for one entity as origin or destination, cached by
    ''' LookupListsService.
    ''' </summary>
    Public Class AllowedCodCurrency
        Public Property Entity As String
        Public Property Type As AllowedForTypeEnum
        Public Property CurrenciesCodes As String()
    End Class
End Namespace
