''' <summary>
''' Holds one XRate for a currency code on a date, optionally tied to a company through the nullable
''' CompanyId.
''' </summary>
Public Class SysCurrencyRate

    Public Property Id As Integer

    Public Property CurrencyCode As String

    Public Property RateDate As Date

    Public Property Company As SysCompany

    Public Property CompanyId As Integer?

    Public Property XRate As Decimal

    Public Property Currency As SysCurrency

End Class
