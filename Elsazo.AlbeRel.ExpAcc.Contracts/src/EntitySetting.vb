''' <summary>
''' Plain data holder of auto-implemented properties with no validation or logic; financial settings
''' are kept as one string.
''' </summary>
Public Class EntitySetting

    Public Property ID As Integer
    Public Property Entity As String
    Public Property CollectAccountID As Integer
    Public Property CollectAccountCurrency As String
    Public Property BaseCurrency As String
    Public Property CalculatePPCCharges As Boolean
    Public Property FinancialSettings As String

End Class
