' Holds one currency row, keyed by its currency code string.
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<TableInfo("Currencies", "ID", False)>
Public Class CurrencyRecord
    Public Property Currency_Name As String
    Public Property Units As String
    ''' <summary>
    ''' Factor is nullable, unlike Local_XRate, which always holds a value.
    ''' </summary>
    Public Property Factor As Single?
    Public Property Local_XRate As Single
    Public Property CSymbol As String
    <ColumnInfo("Currency_Code")> Public Property ID As String


End Class
End Namespace
