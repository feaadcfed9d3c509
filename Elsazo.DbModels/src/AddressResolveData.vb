''' <summary>
''' Gathers address parts, company, location and service attributes, cut-off values and a Status
''' with ErrorDescription into one public-field object with no logic. PostCodes is never created
''' here, so it stays Nothing until a caller assigns a list.
''' </summary>
Public Class AddressResolveData
	Public CountryCode As String
	Public StateName As String
	Public CityName As String
	Public ZipCode As String
	Public CompanyCode As String
	Public LocationCode As String
	Public PostCodes As List(Of AddressPostCodeItem)
	Public ProductGroups As String
	Public ProductTypes As String
	Public ServiceMode As String
	Public ServiceLevel As Byte
	Public OriginCompanyCode As String

	Public ServiceDescription As String
	Public CutOffTime As String
	Public CutOffDayOfWeek As String

	Public ErrorDescription As String
	Public Status As AddressResolveStatus
	Public AddressDescription As String
	Public Beyond As Byte
End Class
