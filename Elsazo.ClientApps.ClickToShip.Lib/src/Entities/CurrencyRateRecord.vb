' Maps one row of the CurrenciesRates table: a currency code, its rate and when it was last
' updated. TableInfo names Code rather than an integer ID.
Imports Elsazo.ClientApps.Lib.Framework

Namespace Entities
<TableInfo("CurrenciesRates", "Code", False)>
Public Class CurrencyRateRecord

	Private _Code As String
    <ColumnInfo("Code")>
	Public Property Code() As String
		Get
			Return _Code
		End Get
		Set(ByVal value As String)
			_Code = value
		End Set
	End Property

	''' <summary>
	''' Single holds about seven significant digits, so rates are kept only to that precision.
	''' </summary>
	Private _Rate As Single
    <ColumnInfo("Rate")>
	Public Property Rate() As Single
		Get
			Return _Rate
		End Get
		Set(ByVal value As Single)
			_Rate = value
		End Set
	End Property

	Private _LastUpdated As DateTime
    <ColumnInfo("LastUpdated")>
	Public Property LastUpdated() As DateTime
		Get
			Return _LastUpdated
		End Get
		Set(ByVal value As DateTime)
			_LastUpdated = value
		End Set
	End Property

End Class
End Namespace
