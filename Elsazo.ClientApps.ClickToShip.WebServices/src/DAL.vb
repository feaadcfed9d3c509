' Gives read access to the system reference database through an Entity Framework context:
' countries, currencies and daily rates, companies, city name variations, post codes with their
' service offerings, and address resolution. Each query builds LINQ over the SysData accessor and
' turns it into a list or a single entity before returning. GetPostCodes calls GetPrefixPostCode
' to split an incoming post code into a text prefix and a numeric part, and these two values drive
' its post code filters. Proxy creation and lazy loading are off, so related rows arrive only
' through explicit Include calls or projections.
Imports System.Data.SqlClient
Imports System.Data.Entity
Imports System.Runtime.CompilerServices
Imports Elsazo.DbModels
Imports Elsazo.DbModels.SysData
Imports Elsazo.DbModels.AuditTrail
Imports Elsazo.DbModels.IdGenerator
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Core

Friend Class DAL : Inherits DbContext
	Public Sub New()
		MyBase.New(BuildConnectionString())
		' With proxies and lazy loading off, returned entities are plain objects. Their navigation
		' properties stay empty unless they are filled by Include or a projection, as GetPostCodes
		' does.
		Configuration.ProxyCreationEnabled = False
		Configuration.LazyLoadingEnabled = False
	End Sub

	Shared Sub New()
		' With no initializer set, Entity Framework does not create or check the database schema
		' on first use, so the database must already match the model.
		Database.SetInitializer(Of DAL)(Nothing)
	End Sub

	Public Function GetCountries() As List(Of SysCountry)
		Return Me.SysData.SysCountries.ToList()
	End Function

	Public Function GetCurrenciesRates(CurrencyCodes As List(Of String), UpdateDate As DateTime) As List(Of SysCurrencyRate)
		' Rates are kept per calendar day, so the time part is dropped before matching RateDate.
		UpdateDate = UpdateDate.Date
		Dim Curr = Me.SysData.SysCurrencyRates.Where(Function(_SysCurrencyRate) _SysCurrencyRate.RateDate = UpdateDate AndAlso _
														CurrencyCodes.Contains(_SysCurrencyRate.CurrencyCode)).Select(Function(_SysCurrencyRate) _SysCurrencyRate).ToList()


		' The fallback goes back one day only, and only when no requested code has a rate on the
		' given day. A partial match is returned as is: asking for USD and EUR on a day with only
		' a USD row returns that single row.
		If Curr.Count > 0 Then
			Return Curr
		Else
			UpdateDate = UpdateDate.AddDays(-1).Date
			Dim Val = (From _SysCurrencyRate In Me.SysData.SysCurrencyRates
					  Where _SysCurrencyRate.RateDate = UpdateDate AndAlso
					   CurrencyCodes.Contains(_SysCurrencyRate.CurrencyCode)
					  Select _SysCurrencyRate).ToList()

			Return Val
		End If
	End Function
	Public Function GetCurrency(CurrencyCode As String) As SysCurrency
		' SingleOrDefault returns Nothing when no currency has the code and throws when more than
		' one does.
		Return Me.SysData.SysCurrencies.SingleOrDefault(Function(Record) Record.Code = CurrencyCode)
	End Function
	Public Function GetEntity(EntityCode As String) As SysCompany
		Return Me.SysData.SysCompanies.SingleOrDefault(Function(Record) Record.Code = EntityCode)
	End Function
	Public Function GetEntityLocalTime(ServerTime As DateTime, EntityCode As String) As DateTime
		Return Me.SysData.CompanyHelper().GetLocalTime(ServerTime, EntityCode)
	End Function

	Public Function GetEntities(CountryCode As String) As List(Of SysCompany)
		Return Me.SysData.SysCompanies.Where(Function(Record) Record.CountryCode = CountryCode).ToList()
	End Function

	Public Function GetCitiesVariationsCount(Type As Integer) As Integer
		Return Me.SysData.SysCityNameVariations.Count(Function(o) o.Type = Type)
	End Function


	Public Function GetCurrencyCodeByCountry(CountryCode As String) As String

		' Assigning to the function name sets the default result. That default is returned
		' whenever no currency is found, including for a blank country code.
		GetCurrencyCodeByCountry = "USD $"
		Dim Currency As SysCurrency = Nothing
		If Not String.IsNullOrWhiteSpace(CountryCode) Then
			Dim Country As New SysCountry()
			Me.SysData.CountryHelper().TryGetCountry(CountryCode, Country)
			' The currency is matched on the CurrencyCode of whatever Country holds after
			' TryGetCountry; the result of that call is not checked.
			Currency = Me.SysData.SysCurrencies.FirstOrDefault(Function(o) o.Code = Country.CurrencyCode)

		End If
		If Not Currency Is Nothing Then
			' For example, a currency with code EUR and symbol € yields "EUR €".
			Return String.Format("{0} {1}", Currency.Code, Currency.Symbol)
		End If
	End Function

	Friend Function GetPostCodes(CountryCode As String, Optional CityName As String = "", Optional StateName As String = "", Optional PostCode As String = "",
								Optional MaxRecords As Long = 200, Optional ProductGroup As String = "EXP", Optional ProductType As String = "PDX", Optional Origin As String = "",
								Optional ServiceType As String = "DLV", Optional ServiceLevel As Integer = 0, Optional ServiceDescription As String = "", Optional ServiceAreaID As Integer = 0,
								Optional ShipmentEntity As String = "") As List(Of SysPostCode)

		Dim _strCountryCode As String = CountryCode
		Dim _strCityName As String = CityName
		Dim _strStateName As String = StateName
		Dim _strProductGroup As String = ProductGroup
		Dim _strProductType As String = ProductType
		Dim _strOriginEntity As String = Origin
		Dim _strServiceMode As String = ServiceType
		Dim _intServiceLevel As Integer = ServiceLevel
		Dim _strServiceDescription As String = ServiceDescription
		Dim _strShipmentEntity As String = ShipmentEntity
		Dim FilteredPostCodesList As New List(Of SysPostCode)

		Dim _dblPrefixZipCode As Long = -1
		Dim _strPrefixZipCode As String = ""
		Dim _strZipCodeSufix As String = ""

		If Trim(PostCode) <> "" Then
			' The prefix length is 5 for Canada (compared case-insensitively) and 0 elsewhere, and
			' 0 makes GetPrefixPostCode split at the first digit. The -1 and empty defaults
			' survive when no numeric part or prefix is found, and the filters below test for
			' them.
			GetPrefixPostCode(PostCode, _dblPrefixZipCode, _strPrefixZipCode, _strZipCodeSufix, IIf(UCase(_strCountryCode) <> "CA", 0, 5))
		End If
		Dim PostCodes = From o In Me.SysData.SysPostCodes.Include("ServiceOfferings").Include("City")
		' Pairing each post code with each of its service offerings gives one row per pair, so a
		' post code with three offerings can yield three rows. All the filters below act on these
		' rows and are composed into one SQL query that runs at ToList.
		Dim ServiceOfferings = From _pc In PostCodes, _sa In _pc.ServiceOfferings Where _pc.CountryCode = _strCountryCode
							   Select New With {.CountryCode = _pc.CountryCode, .CityName = _pc.City.Name, .StateCode = _pc.City.State.Code, .StateName = _pc.City.State.Name,
												.PostCodePrefix = _pc.PostCodePrefix, .PostCodeFrom = _pc.PostCodeFrom, .PostCodeTo = _pc.PostCodeTo, .ServiceOfferings = _sa, .City = _pc.City}

		Dim FilteredPostCodes = ServiceOfferings.AsQueryable()

		'Apply the City Name Filter
		If _strCityName <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.CityName.StartsWith(_strCityName))
		'Apply the State Name Filter
		If _strStateName <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.StateName.StartsWith(_strStateName))
		'Apply the Product Group Filter
		If _strProductGroup <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.ServiceOfferings.ProductGroups.Contains(_strProductGroup))
		'Apply the Product Type Filter
		If _strProductType <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.ServiceOfferings.ProductTypes.Contains(_strProductType))
		'Apply the Origin Filter
		If _strOriginEntity <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.ServiceOfferings.OriginCompanyCode = _strOriginEntity Or o.ServiceOfferings.OriginCompanyCode = "*")
		'Apply the Service Mode Filter
		If _strServiceMode <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.ServiceOfferings.ServiceMode = _strServiceMode)
		'Apply the Service Description Filter
		If _strServiceDescription <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.ServiceOfferings.Description = _strServiceDescription)
		'Apply the Service Level Filter
		If _intServiceLevel <> 0 Then FilteredPostCodes = FilteredPostCodes.Where(Function(_x) _x.ServiceOfferings.ServiceLevel = _intServiceLevel)
		' Apply the Prefix Zip Code
		If Trim(_strPrefixZipCode) <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.PostCodePrefix = _strPrefixZipCode)
		'Apply the Integer Zip Code
		If Trim(_dblPrefixZipCode) <> -1 Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) CInt(o.PostCodeFrom) <= _dblPrefixZipCode And CInt(o.PostCodeTo) >= _dblPrefixZipCode)

		'Apply the Shipment Entity Filter
		If True Then
			' Trimming makes a whitespace-only entity code act as no filter.
			_strShipmentEntity = _strShipmentEntity.Trim()
			If _strShipmentEntity <> "" Then FilteredPostCodes = FilteredPostCodes.Where(Function(o) o.ServiceOfferings.Company.Code = _strShipmentEntity)
		End If
		' MaxRecords is capped at 1000, and 0 also means 1000: 5000 becomes 1000, while 50 stays
		' 50.
		If MaxRecords > 1000 Or MaxRecords = 0 Then MaxRecords = 1000

		Dim _ReturnedPostCode = FilteredPostCodes.Take(MaxRecords).ToList()

		Dim NewPostCodeInstance As SysPostCode

		For Each _PostCode In _ReturnedPostCode
			' Each row becomes a new SysPostCode whose ServiceOfferings list holds only the one
			' offering that passed the filters. These objects are created with New rather than
			' loaded, so the context does not track them.
			NewPostCodeInstance = New SysPostCode
			With NewPostCodeInstance
				Dim _listCreated As New List(Of SysServiceOffering)
				_listCreated.Add(_PostCode.ServiceOfferings)
				.ServiceOfferings = _listCreated
				.CountryCode = _PostCode.CountryCode
				.PostCodeFrom = _PostCode.PostCodeFrom
				.PostCodeTo = _PostCode.PostCodeTo
				.PostCodePrefix = _PostCode.PostCodePrefix
				.City = _PostCode.City
			End With
			FilteredPostCodesList.Add(NewPostCodeInstance)
		Next
		Return FilteredPostCodesList
	End Function

	''' <summary>
	''' Splits a post code into a text prefix and a numeric part, returned through the ByRef
	''' arguments. These arguments keep their incoming values when nothing is found.
	''' </summary>
	Private Sub GetPrefixPostCode(PostCode As String, Optional ByRef PrefZipCodeInteger As Double = 0, Optional ByRef _PrefZipCodeString As String = "", Optional ByRef ZipCodeSufix As String = "", Optional intPrefixLength As Integer = 0)
		Dim _PostCodeChr As String
		Dim _intPostCodeLen As Long = PostCode.Length
		Dim _strNoDashPostCode = ""
		Dim _intCount As Integer
		Dim _intNumLength As Integer
		Core.Logging.Debug(Me, "Checking empty and dash char. for post code (" & PostCode & ")")
		If _intPostCodeLen > 0 Then
			' Only the text up to and including the first space or dash is used; for example,
			' "12345-6789" becomes "12345-".
			For _intCount = 1 To _intPostCodeLen
				_PostCodeChr = Mid(PostCode, _intCount, 1)
				If _PostCodeChr = " " Then
					_strNoDashPostCode = Mid(PostCode, 1, _intCount)
					Exit For
				ElseIf _PostCodeChr = "-" Then
					_strNoDashPostCode = Mid(PostCode, 1, _intCount)
					Exit For
				Else
					_strNoDashPostCode = PostCode
				End If
			Next _intCount
			If intPrefixLength <> 0 Then
				Core.Logging.Debug(Me, "Getting canada prefix zip code for post code (" & PostCode & ")")
				' With a fixed prefix length, the prefix is the first intPrefixLength characters,
				' and the rest counts only if it is all numeric. For example, "ABCDE12" with
				' length 5 gives "ABCDE" and 12.
				If intPrefixLength < _intPostCodeLen Then
					_PrefZipCodeString = Mid(_strNoDashPostCode, 1, intPrefixLength)
					If IsNumeric(Mid(_strNoDashPostCode, intPrefixLength + 1)) Then
						PrefZipCodeInteger = Mid(_strNoDashPostCode, intPrefixLength + 1)
					End If
				End If
			Else
				Core.Logging.Debug(Me, "Getting non numeric values from the postal code for post code (" & PostCode & ")")
				' Otherwise the prefix is the run of non-digits before the first digit, and
				' _intCount is left on that digit's position.
				For _intCount = 1 To Len(_strNoDashPostCode)
					If IsNumeric(Mid(_strNoDashPostCode, _intCount, 1)) Then
						Exit For
					Else
						_PrefZipCodeString = Mid(_strNoDashPostCode, 1, _intCount)
					End If
				Next _intCount
				Core.Logging.Debug(Me, "Getting numeric values from the postal code for post code (" & PostCode & ")")
				' The numeric part grows one character at a time from that position and keeps the
				' last all-numeric slice. "AB123" gives prefix "AB" and 123, while "90210" gives
				' an empty prefix and 90210.
				For _intNumLength = 1 To Len(_strNoDashPostCode) + 1 - _intCount
					If Not IsNumeric(Mid(_strNoDashPostCode, _intCount, _intNumLength)) Then
						Exit For
					Else
						PrefZipCodeInteger = Mid(_strNoDashPostCode, _intCount, _intNumLength)
					End If
				Next _intNumLength
			End If
		End If
	End Sub

	Public Function GetCitiesVariations(Skip As Integer, Take As Integer, Type As Integer) As List(Of CityVariation)
		' Skip and Take page over rows sorted by country code, then city and variation name, and
		' GetCitiesVariationsCount gives the total for the same Type.
		Return (From _CityNameVariation In Me.SysData.SysCityNameVariations
				Join _City In Me.SysData.SysCities On _CityNameVariation.CityId Equals _City.Id
				Order By _City.CountryCode, _City.Id, _CityNameVariation.Name
				Where _CityNameVariation.Type = Type
				Select New CityVariation With {.CountryCode = _City.CountryCode, .InvalidCityName = _CityNameVariation.Name, .ValidCityName = _City.Name}).Skip(Skip).Take(Take).ToList()
	End Function

	Public Function ResolveAddress(City As String, ZipCode As String, State As String, Country As String, ProductGroup As String, ProductType As String, ServiceType As String) As AddressResolveData
		' The same AddressResolveData object is passed to AddressHelper().ResolveAddress and then
		' returned, so whatever that call sets on it reaches the caller.
		Dim AddressData As AddressResolveData = New AddressResolveData() With {.CityName = City, .CountryCode = Country, .ZipCode = ZipCode, .StateName = State, .ProductGroups = ProductGroup, .ProductTypes = ProductType, .ServiceMode = ServiceType}
		Me.SysData.AddressHelper().ResolveAddress(AddressData)
		Return AddressData
	End Function

	''' <summary>
	''' Registers the SysData, IdGenerator and AuditTrail mappings on this one context. Entity
	''' Framework builds and caches the model once per context type, not per instance.
	''' </summary>
	Protected Overrides Sub OnModelCreating(modelBuilder As DbModelBuilder)
		MyBase.OnModelCreating(modelBuilder)
		Models.BuildSysDataModel(modelBuilder)
		Models.BuildIdGeneratorModel(modelBuilder)
		Models.BuildAuditTrailModel(modelBuilder)
	End Sub

	''' <summary>
	''' Shared because it runs inside the MyBase.New argument, before an instance exists.
	''' </summary>
	Private Shared Function BuildConnectionString() As String
		' A SYSDATA connection string in the configuration, with its provider, is taken when there is one.
		If System.Configuration.ConfigurationManager.ConnectionStrings("SYSDATA") IsNot Nothing Then Return "name=SYSDATA"
		With New SqlClient.SqlConnectionStringBuilder()
			' The fallback uses Windows integrated authentication against host SYSDATA under the
			' configured databases domain, on port 50000.
			.IntegratedSecurity = True
			.DataSource = "SYSDATA." + HostManager.Config.DatabasesDomain + ",50000"
			.InitialCatalog = "SYSDATA"
			Return .ConnectionString
		End With
	End Function
End Class
