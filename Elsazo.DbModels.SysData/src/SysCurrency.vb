''' <summary>
''' A currency with a string Code, display fields and an ISO number; its SysCurrencyRate rows start
''' as an empty set.
''' </summary>
Public Class SysCurrency
    Public Property Code As String
    Public Property [Alias] As String
    Public Property Name As String
    Public Property Symbol As String
    Public Property Units As String
    Public Property ISONumber As String
    Public Property CurrencyRates As ICollection(Of SysCurrencyRate) = New HashSet(Of SysCurrencyRate)
End Class
