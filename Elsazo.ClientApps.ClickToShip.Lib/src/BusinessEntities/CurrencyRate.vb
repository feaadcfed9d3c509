Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' A currency code and its rate as exchanged with the service's GetCurrenciesRates.
    ''' </summary>
    <DataContract>
    Public Class CurrencyRate
        <DataMember> Public Property Code As String
        <DataMember> Public Property Rate As Single
    End Class
End Namespace
