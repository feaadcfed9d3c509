' Supplies lookup data such as countries, currencies, products, services, shipper references,
' commodities, COD currencies, GST rules and EORI settings, read from the DBMain, DBLocal and
' DBGlobal stores and from Proxy.Client. Many readers keep their result in a Shared field, so the
' first call queries and later calls get the same list instance until a save, delete or refresh
' replaces or clears it. Sync methods call the service, throw on a failed CallResponse, then
' replace local rows and finish with CompleteTransaction. Code-keyed getters fill their cache on
' demand and search it in memory.
Imports Elsazo.ClientApps.ClickToShip.Helpers.OrdersValidators
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.GstRulesProcessors
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts

Namespace Services
    Public Class LookupListsService
        ''' <summary>
        ''' Shared caches, filled lazily by the getters below. Once set, each one lasts for the life
        ''' of the process unless a method here reassigns it. Only _ShipperReferences is reloaded
        ''' after a save or delete, and only _CountryList is cleared, by UpdateShortCodeStatus.
        ''' </summary>
        Private Shared _CountryList As List(Of CountryRecord) = Nothing
        ''' <summary>
        ''' GetAllCurrencyRecords keeps two separately cached lists of the same records: this one is
        ''' sorted by Currency_Code and the next by Currency_Name.
        ''' </summary>
        Private Shared _CurrencyListByCode As List(Of CurrencyRecord) = Nothing
        Private Shared _CurrencyListByName As List(Of CurrencyRecord) = Nothing
        ''' <summary>
        ''' An unordered copy used only by GetCurrencyRecord for lookups by ID. It is loaded
        ''' independently of the two ordered lists above.
        ''' </summary>
        Private Shared _Currencies As List(Of CurrencyRecord) = Nothing
        Private Shared _Languages As List(Of LanguageRecord) = Nothing
        Private Shared _ShipperReferences As List(Of ShipperReferenceRecord) = Nothing
        Private Shared _PaymentMethods As List(Of PaymentMethodRecord) = Nothing
        Private Shared _ProductGroupList As List(Of ProductGroupRecord) = Nothing
        Private Shared _ProductTypeList As List(Of ProductRecord) = Nothing
        Private Shared _ServicesList As List(Of ServiceRecord) = Nothing
        Private Shared _BooleanValuesList As List(Of String) = Nothing
        ''' <summary>
        ''' Holds one entry per entity and direction pair, added the first time
        ''' IsAllowedCodCurrencyForEntity misses. Entries are never removed or refreshed.
        ''' </summary>
        Private Shared _AllowedCodCurrencies As List(Of AllowedCodCurrency) = Nothing
        Private Shared _GstRules As List(Of GstRuleRecord) = Nothing
        Private Shared _ExporterTypeList As List(Of String) = Nothing
        ''' <summary>
        ''' Maps the country argument of GetEORICountryCodes to its fetched settings. The default
        ''' empty-string argument is cached under its own key like any other.
        ''' </summary>
        Private Shared _EORICountryCodeList As Dictionary(Of String, EORIValidationInfo) = Nothing
        Private Shared _UpdateShortCodeStatusLock As New Object
        ''' <summary>
        ''' Creates the backing list on first read. TryParseAllowedCodCurrencies reads through this
        ''' property, so the field is non-Nothing by the time FetchAllowedCodCurrency adds to it
        ''' directly.
        ''' </summary>
        Private Shared ReadOnly Property AllowedCodCurrencies As List(Of AllowedCodCurrency)
            Get
                If _AllowedCodCurrencies Is Nothing Then
                    _AllowedCodCurrencies = New List(Of AllowedCodCurrency)
                End If
                Return _AllowedCodCurrencies
            End Get
        End Property

#Region "Lookups"

        ''' <summary>
        ''' Builds the accepted textual boolean spellings once and hands every caller the same list
        ''' instance, so a change made by one caller is seen by all later callers.
        ''' </summary>
        Public Shared Function GetBooleanValues() As List(Of String)
            If _BooleanValuesList IsNot Nothing Then Return _BooleanValuesList

            _BooleanValuesList = New List(Of String)
            _BooleanValuesList.AddRange(New String() {"True", "False", "Yes", "No", "T", "F", "Y", "N"})
            Return _BooleanValuesList
        End Function

        ''' <summary>
        ''' Returns the first language whose Code equals the argument, or Nothing when none matches.
        ''' Unlike the cached lookups, it queries the database on every call.
        ''' </summary>
        Public Shared Function GetLanguage(Code As String) As LanguageRecord
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of LanguageRecord)(New SearchOptions("Code", Code)).FirstOrDefault
            End Using
        End Function

        Public Shared Function GetAllLanguages() As List(Of LanguageRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of LanguageRecord)()
            End Using
        End Function

        Public Shared Function GetAllScanToPrintFields() As List(Of ScanToPrintFieldRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of ScanToPrintFieldRecord)()
            End Using
        End Function

        Public Shared Function GetAllScanToPrintVoiceFields() As List(Of ScanToPrintVoiceFieldRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of ScanToPrintVoiceFieldRecord)()
            End Using
        End Function

        ''' <summary>
        ''' Reads products from DBLocal on every call, unordered and uncached. GetAllProductRecords
        ''' returns the cached list ordered by ProductGroup_Code instead.
        ''' </summary>
        Public Shared Function GetAllProducts() As List(Of ProductRecord)
            Using DB As New DBLocal
                Return DB.DB.SelectAll(Of ProductRecord)()
            End Using
        End Function

        Public Shared Function GetAllBulkUpdateFields() As List(Of BulkUpdateFieldRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of BulkUpdateFieldRecord)()
            End Using
        End Function

        ''' <summary>
        ''' Pulls the customer's product, service and setting data from the service and stores it
        ''' locally. Every remote call runs first, and each failed CallResponse throws its
        ''' Description, so a failure leaves local data untouched. Writing then follows in a fixed
        ''' order: products, services and local settings in one DBLocal transaction, then road
        ''' freight and company product types, then the SettingsService values. Any exception is
        ''' rethrown as a plain Exception that carries only the original message.
        ''' </summary>
        Public Shared Sub GetCustomerProductsServicesLocalSettings()
            Try
                Using Client As New Proxy.Client
                    Dim ClientInfo As ClientInfo = SettingsService.GetClientInfo(False)

                    ' Each of these starts empty or at its default and is filled by the matching
                    ' Client call below, which receives it as an argument.
                    Dim ProductTypes As New List(Of ProductRecord)
                    Dim Services As New List(Of ServiceRecord)
                    Dim RoadFreightSettings As New List(Of RoadFreightSettingRecord)
                    Dim DefaultSettings As New EntitySettings
                    Dim Shield As New ShieldBusinessAmountsRanges
                    Dim CompaniesProductTypes As New List(Of CompanyProductType)
                    Dim AutoManifestingAfterPrinting As Boolean = False
                    Dim ShowReceiverPhonesOnLabels As Boolean = False
                    Dim InfoMessage As String = String.Empty
                    Dim MaxStockRange As Integer = 0
                    Dim ExportLimitationOfLiabilities As String = String.Empty
                    Dim DomesticLimitationOfLiabilities As String = String.Empty
                    Dim CallResponse As CallResponse = Nothing

                    ' Get list of Product Types allowed for entity and services for each product type
                    CallResponse = Client.GetProductTypesServices(ClientInfo, ProductTypes, Services)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    CallResponse = Client.GetRoadFrieghtSettings(ClientInfo, RoadFreightSettings)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    CallResponse = Client.GetEntityLocalSettings(ClientInfo, DefaultSettings)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    ' check if customer has shield product
                    Dim isShieldEnabled As Boolean = Services.Exists(Function(o) String.Equals(o.Service, "SHIELD"))
                    If isShieldEnabled Then
                        CallResponse = Client.GetShieldBusinessAmountsRanges(ClientInfo, Shield)
                        If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)
                    End If

                    CallResponse = Client.GetCompaniesProductTypes(ClientInfo, CompaniesProductTypes)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    CallResponse = Client.GetAutoManifestingAfterPrintingCustomerSetting(ClientInfo, AutoManifestingAfterPrinting)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    CallResponse = Client.GetShowHideReceiverPhonesCustomerSetting(ClientInfo, ShowReceiverPhonesOnLabels)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    CallResponse = Client.GetMaxStockRangeCustomerSetting(ClientInfo, MaxStockRange)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    ' Both limitation-of-liability values are requested for the station in the
                    ' current system settings. "EXP" and "DOM" select the export and domestic
                    ' values that SetLimitationOfLiabilities stores together.
                    CallResponse = Client.GetLimitationOfLiabilityValue(ClientInfo, SettingsService.GetSettings.Station_ID, "EXP", ExportLimitationOfLiabilities)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    CallResponse = Client.GetLimitationOfLiabilityValue(ClientInfo, SettingsService.GetSettings.Station_ID, "DOM", DomesticLimitationOfLiabilities)
                    If Not CallResponse.Result Then Throw New Exception(CallResponse.Description)

                    ' Save to local DB
                    SaveProductsServicesLocalSettings(ProductTypes, Services, DefaultSettings)
                    SaveRoadFreightSettings(RoadFreightSettings)
                    SaveCompaniesProductTypes(CompaniesProductTypes)
                    If isShieldEnabled Then
                        SettingsService.EnableShield(Shield)
                    Else
                        SettingsService.DisableShield()
                    End If

                    SettingsService.SetAutoManifestingAfterPrinting(AutoManifestingAfterPrinting)
                    SettingsService.SetShowReceiverPhonesOnLabels(ShowReceiverPhonesOnLabels)
                    SettingsService.SetMaxStockRange(MaxStockRange)
                    SettingsService.SetLimitationOfLiabilities(ExportLimitationOfLiabilities, DomesticLimitationOfLiabilities)

                End Using
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' A Nothing or empty list returns before the database is opened, so the stored rows are
        ''' kept. Otherwise every existing row is deleted and the given ones are added. Unlike
        ''' SaveCompaniesProductTypes, no CompleteTransaction call is made.
        ''' </summary>
        Public Shared Sub SaveRoadFreightSettings(RoadFreightSettings As List(Of RoadFreightSettingRecord))
            If RoadFreightSettings Is Nothing OrElse RoadFreightSettings.Count = 0 Then Return

            Using DB As New DBMain
                DB.DB.DeleteAll(Of RoadFreightSettingRecord)()
                For Each RFS In RoadFreightSettings
                    DB.DB.Add(RFS)
                Next
            End Using
        End Sub

        Public Shared Function GetRoadFreightSettings() As List(Of RoadFreightSettingRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of RoadFreightSettingRecord)()
            End Using
        End Function

        ''' <summary>
        ''' Opens one DBLocal with True and passes it to all three helpers, so their deletes,
        ''' inserts and update share the single CompleteTransaction at the end. An exception in any
        ''' helper skips that call.
        ''' </summary>
        Public Shared Sub SaveProductsServicesLocalSettings(ProductTypes As List(Of ProductRecord), Services As List(Of ServiceRecord), EntitySettings As EntitySettings)
            Using DB As New DBLocal(True)
                SaveProducts(ProductTypes, DB)
                SaveServices(Services, DB)
                SaveLocalSettings(EntitySettings, DB)
                DB.DB.CompleteTransaction()
            End Using
        End Sub

        ''' <summary>
        ''' The DB parameter lets this join the caller's transaction. Only when it is Nothing does
        ''' the helper open its own DBLocal. A Nothing or empty list leaves the stored products
        ''' unchanged; otherwise the table is cleared and refilled in list order.
        ''' </summary>
        Private Shared Sub SaveProducts(ProductTypes As List(Of ProductRecord), DB As DBLocal)
            If DB Is Nothing Then
                DB = New DBLocal
            End If
            If ProductTypes Is Nothing OrElse ProductTypes.Count = 0 Then Return

            DB.DB.DeleteAll(Of ProductRecord)()
            For Each Product In ProductTypes
                DB.DB.Add(Product)
            Next

        End Sub
        ''' <summary>
        ''' Same replace-all rule as SaveProducts: a Nothing or empty list keeps the existing
        ''' services, and any other list replaces all of them.
        ''' </summary>
        Private Shared Sub SaveServices(Services As List(Of ServiceRecord), DB As DBLocal)
            If DB Is Nothing Then
                DB = New DBLocal
            End If
            If Services Is Nothing OrElse Services.Count = 0 Then Return

            DB.DB.DeleteAll(Of ServiceRecord)()
            For Each Service In Services
                DB.DB.Add(Service)
            Next

        End Sub

        ''' <summary>
        ''' The local settings table must hold exactly one row, because Single throws when there are
        ''' none or more than one. That row is updated inside the caller's transaction. The default
        ''' weight unit, however, is saved through SettingsService, which is outside that
        ''' transaction.
        ''' </summary>
        Private Shared Sub SaveLocalSettings(EntitySettings As EntitySettings, DB As DBLocal)
            If DB Is Nothing Then
                DB = New DBLocal
            End If

            ' save localsettings to local db
            Dim LocalSettings As LocalSettingRecord = DB.DB.SelectAll(Of LocalSettingRecord).Single
            LocalSettings.CutoffTime = EntitySettings.CutoffTime
            LocalSettings.DOMDimensionalFactor = EntitySettings.DomDimensionalFactor
            LocalSettings.ExpDimensionalFactor = EntitySettings.ExpDimensionalFactor
            DB.DB.Update(LocalSettings)

            Dim systemSettings As SystemSettingRecord = SettingsService.GetSettings()
            systemSettings.EntityDefaultWeightUnit = EntitySettings.DefaultWeightUnit
            SettingsService.SaveSettings(systemSettings)
        End Sub

        ''' <summary>
        ''' Each item carries an ID, the caption shown, a ShipmentLogSearchByType and the record
        ''' field searched. Only Manifest_ID is searched as a Number; every other field is searched
        ''' as Text.
        ''' </summary>
        Public Shared Function GetAllShipmentLogSearchByFields() As List(Of ShipmentLogSearchByItem)
            Return New List(Of ShipmentLogSearchByItem) From
            {
                New ShipmentLogSearchByItem(1, "Shipment Number", ShipmentLogSearchByType.Text, "Waybill_No"),
                New ShipmentLogSearchByItem(2, "Shipment Reference", ShipmentLogSearchByType.Text, "Waybill_Ref"),
                New ShipmentLogSearchByItem(3, "Account Number", ShipmentLogSearchByType.Text, "Shpr_Acct_No"),
                New ShipmentLogSearchByItem(4, "Shipper Contact Name", ShipmentLogSearchByType.Text, "Shpr_Name"),
                New ShipmentLogSearchByItem(5, "Shipper City", ShipmentLogSearchByType.Text, "Shpr_City"),
                New ShipmentLogSearchByItem(6, "Shipper Country", ShipmentLogSearchByType.Text, "Shpr_Country"),
                New ShipmentLogSearchByItem(7, "Receiver Reference", ShipmentLogSearchByType.Text, "Rcpt_Ref"),
                New ShipmentLogSearchByItem(8, "Receiver Name", ShipmentLogSearchByType.Text, "Rcpt_Co_Dept"),
                New ShipmentLogSearchByItem(9, "Receiver Company", ShipmentLogSearchByType.Text, "Rcpt_Name"),
                New ShipmentLogSearchByItem(10, "Receiver City", ShipmentLogSearchByType.Text, "Rcpt_City"),
                New ShipmentLogSearchByItem(11, "Receiver Country", ShipmentLogSearchByType.Text, "Rcpt_Country"),
                New ShipmentLogSearchByItem(12, "Receiver Phone", ShipmentLogSearchByType.Text, "Rcpt_Phone1"),
                New ShipmentLogSearchByItem(13, "Receiver Phone 2", ShipmentLogSearchByType.Text, "Rcpt_Phone2"),
                New ShipmentLogSearchByItem(14, "Product", ShipmentLogSearchByType.Text, "Product"),
                New ShipmentLogSearchByItem(15, "Services", ShipmentLogSearchByType.Text, "Services"),
                New ShipmentLogSearchByItem(16, "Manifest ID", ShipmentLogSearchByType.Number, "Manifest_ID"),
                New ShipmentLogSearchByItem(17, "Description of Goods", ShipmentLogSearchByType.Text, "Description_Of_Goods"),
                New ShipmentLogSearchByItem(18, "Last Status", ShipmentLogSearchByType.Text, "Tracking_LastStatus"),
                New ShipmentLogSearchByItem(19, "Created By", ShipmentLogSearchByType.Text, "CreatedBy"),
                New ShipmentLogSearchByItem(20, "Modifed By", ShipmentLogSearchByType.Text, "ModifiedBy")
            }
        End Function

        ''' <summary>
        ''' Each item pairs an ID and a caption with the address-book field it searches.
        ''' </summary>
        Public Shared Function GetAllAddressBookSearchByFields() As List(Of AddressBookSearchByItem)
            Return New List(Of AddressBookSearchByItem) From
            {
                New AddressBookSearchByItem(1, "Company Lookup", "Reference"),
                New AddressBookSearchByItem(2, "Company Name", "CompanyName"),
                New AddressBookSearchByItem(3, "Contact Name", "ContactName"),
                New AddressBookSearchByItem(4, "City", "City"),
                New AddressBookSearchByItem(5, "Country", "Country"),
                New AddressBookSearchByItem(6, "Telephone", "Telephone")
            }
        End Function

        ''' <summary>
        ''' The third argument is the span in days. Only the last entry has -1 days and True as its
        ''' final argument, which sets it apart from the four fixed spans.
        ''' </summary>
        Public Shared Function GetAllShipmentLogSearchPeriodFields() As List(Of ShipmentLogSearchFieldPeriod)
            Return New List(Of ShipmentLogSearchFieldPeriod) From
            {
                New ShipmentLogSearchFieldPeriod(1, "Last 3 Days", 3, False),
                New ShipmentLogSearchFieldPeriod(2, "Last 7 Days", 7, False),
                New ShipmentLogSearchFieldPeriod(3, "Last 15 Days", 15, False),
                New ShipmentLogSearchFieldPeriod(4, "Last 30 Days", 30, False),
                New ShipmentLogSearchFieldPeriod(5, "Custom...", -1, True)
            }
        End Function

        ''' <summary>
        ''' OrderBy is upper-cased, so any casing of "Currency_Name" returns the list sorted by
        ''' name. Every other value, including the default "ID", takes the Case Else branch and
        ''' returns the list sorted by Currency_Code. Each ordering is cached on first use. A
        ''' DBGlobal is still opened on calls that are answered from the cache.
        ''' </summary>
        Public Shared Function GetAllCurrencyRecords(Optional OrderBy As String = "ID") As List(Of CurrencyRecord)
            Using DB As New DBGlobal
                Dim SearchOptions As New SearchOptions
                Dim Field As String = OrderBy.ToUpper

                Select Case Field
                    Case "CURRENCY_NAME"
                        If _CurrencyListByName Is Nothing Then
                            SearchOptions.OrderOptions.Add(New OrderByOptions("Currency_Name", OrderByOptions.Order.Ascending))
                            _CurrencyListByName = DB.DB.SelectAll(Of CurrencyRecord)(SearchOptions)
                            Return _CurrencyListByName
                        Else
                            Return _CurrencyListByName
                        End If
                    Case Else
                        If _CurrencyListByCode Is Nothing Then
                            SearchOptions.OrderOptions.Add(New OrderByOptions("Currency_Code", OrderByOptions.Order.Ascending))
                            _CurrencyListByCode = DB.DB.SelectAll(Of CurrencyRecord)(SearchOptions)
                            Return _CurrencyListByCode
                        Else
                            Return _CurrencyListByCode
                        End If
                End Select
            End Using
        End Function

        ''' <summary>
        ''' Loads all currencies into _Currencies once, then matches on ID. The result is Nothing
        ''' when no ID equals Code.
        ''' </summary>
        Public Shared Function GetCurrencyRecord(Code As String) As CurrencyRecord
            If _Currencies Is Nothing Then
                Using DB As New DBGlobal
                    _Currencies = DB.DB.SelectAll(Of CurrencyRecord)()
                End Using
            End If

            Return _Currencies.Find(Function(o As CurrencyRecord) o.ID = Code)

        End Function

        ''' <summary>
        ''' Loaded from DBMain on the first call and cached afterwards. Nothing in this class
        ''' reloads it.
        ''' </summary>
        Public Shared Function GetAllPaymentMethodRecords() As List(Of PaymentMethodRecord)
            If _PaymentMethods IsNot Nothing Then
                Return _PaymentMethods
            End If

            Using DB As New DBMain
                _PaymentMethods = DB.DB.SelectAll(Of PaymentMethodRecord)()
                Return _PaymentMethods
            End Using
        End Function

        ''' <summary>
        ''' Not cached: each call reads all commodities and sorts them by Commodity_Name in memory.
        ''' </summary>
        Public Shared Function GetAllCommodityListRecords() As List(Of CommodityListRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of CommodityListRecord).OrderBy(Function(o) o.Commodity_Name).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Looks for a different record with the same name. The Commodity_ID not-equal filter keeps
        ''' a record from clashing with itself. For example, renaming commodity 5 to a name only
        ''' commodity 5 already has returns False, while a name held by commodity 7 returns True.
        ''' </summary>
        Public Shared Function CommodityExists(CommodityRecord As CommodityListRecord) As Boolean
            Using DB As New DBMain
                Dim SearchOptions As New SearchOptions
                SearchOptions.FilterOptions.Add(New FilterByOptions("Commodity_Name", FilterByOptions.FilterOperatorOptions.EqualsTo, CommodityRecord.Commodity_Name))
                SearchOptions.FilterOptions.Add(New FilterByOptions("Commodity_ID", FilterByOptions.FilterOperatorOptions.NotEqualsTo, CommodityRecord.Commodity_ID))

                Dim Commodity As CommodityListRecord = DB.DB.SelectAll(Of CommodityListRecord)(SearchOptions).FirstOrDefault

                If Commodity Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Using
        End Function

#Region "Shipper References"

        ''' <summary>
        ''' The cache is sorted by Text. SaveShipperReferenceRecord and DeleteShipperReferenceRecord
        ''' rebuild it in the same order, so this list always reflects their changes.
        ''' </summary>
        Public Shared Function GetAllShipperReferences() As List(Of ShipperReferenceRecord)
            If _ShipperReferences IsNot Nothing Then
                Return _ShipperReferences
            End If

            Using DB As New DBMain
                Dim Records As List(Of ShipperReferenceRecord) = DB.DB.SelectAll(Of ShipperReferenceRecord)()

                _ShipperReferences = Records.OrderBy(Function(Record) Record.Text).ToList
                Return _ShipperReferences
            End Using
        End Function

        ''' <summary>
        ''' Duplicate check on Text that excludes the record's own ID, following the same rule as
        ''' CommodityExists.
        ''' </summary>
        Public Shared Function ShipperReferenceExists(ShipperReference As ShipperReferenceRecord) As Boolean
            Using DB As New DBMain
                Dim SearchOptions As New SearchOptions
                SearchOptions.FilterOptions.Add(New FilterByOptions("Text", FilterByOptions.FilterOperatorOptions.EqualsTo, ShipperReference.Text))
                SearchOptions.FilterOptions.Add(New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.NotEqualsTo, ShipperReference.ID))

                Dim ExistingShipperRef As ShipperReferenceRecord = DB.DB.SelectAll(Of ShipperReferenceRecord)(SearchOptions).FirstOrDefault
                If ExistingShipperRef Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Using
        End Function

        ''' <summary>
        ''' An ID of 0 marks a new record, which is added; any other ID is updated. The full table
        ''' is then re-read and re-sorted into _ShipperReferences so that cached readers see the
        ''' change.
        ''' </summary>
        Public Shared Sub SaveShipperReferenceRecord(ShipperReference As ShipperReferenceRecord)
            Using DB As New DBMain
                If ShipperReference.ID = 0 Then
                    DB.DB.Add(ShipperReference)
                Else
                    DB.DB.Update(ShipperReference)
                End If
                Dim Records As List(Of ShipperReferenceRecord) = DB.DB.SelectAll(Of ShipperReferenceRecord)()
                _ShipperReferences = Records.OrderBy(Function(Record) Record.Text).ToList
            End Using
        End Sub

        ''' <summary>
        ''' After the delete, the cache is rebuilt from the database rather than having the item
        ''' removed in memory.
        ''' </summary>
        Public Shared Sub DeleteShipperReferenceRecord(ShipperReference As ShipperReferenceRecord)
            Using DB As New DBMain
                DB.DB.Delete(ShipperReference)
                Dim Records As List(Of ShipperReferenceRecord) = DB.DB.SelectAll(Of ShipperReferenceRecord)()
                _ShipperReferences = Records.OrderBy(Function(Record) Record.Text).ToList
            End Using
        End Sub

#End Region

        ''' <summary>
        ''' Uses the same rule as shipper references, where a Commodity_ID of 0 means insert. No
        ''' cache is kept for commodities, so nothing needs refreshing.
        ''' </summary>
        Public Shared Sub SaveCommodityRecord(CommodityRecord As CommodityListRecord)
            Using DB As New DBMain
                If CommodityRecord.Commodity_ID = 0 Then
                    DB.DB.Add(CommodityRecord)
                Else
                    DB.DB.Update(CommodityRecord)
                End If
            End Using
        End Sub

        Public Shared Sub DeleteCommodityRecord(CommodityRecord As CommodityListRecord)
            Using DB As New DBMain
                DB.DB.Delete(CommodityRecord)
            End Using
        End Sub

        Public Shared Function GetAllWeightUnitRecords() As List(Of WeightUnitRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of WeightUnitRecord)()
            End Using
        End Function

        ''' <summary>
        ''' Looks up the weight unit by its key. What is returned when no row matches depends on
        ''' SelectByKey.
        ''' </summary>
        Public Shared Function GetByIDWeightUnitRecord(ID As String) As WeightUnitRecord
            Using DB As New DBMain
                Return DB.DB.SelectByKey(Of WeightUnitRecord)(ID)
            End Using
        End Function

        ''' <summary>
        ''' Loads the product group cache if needed, then returns the first group whose ID matches,
        ''' or Nothing.
        ''' </summary>
        Public Shared Function GetByIDProductGroupRecord(ProductGroup As String) As ProductGroupRecord
            If _ProductGroupList Is Nothing Then
                GetAllProductGroupRecords()
            End If

            Return _ProductGroupList.Find(Function(o As ProductGroupRecord) o.ID = ProductGroup)
        End Function

        ''' <summary>
        ''' Searches the product cache, which GetAllProductRecords loads from DBLocal, by
        ''' Product_Code. It returns the first match or Nothing.
        ''' </summary>
        Public Shared Function GetByProductCodeProductRecord(ProductType As String) As ProductRecord
            If _ProductTypeList Is Nothing Then
                GetAllProductRecords()
            End If
            Return _ProductTypeList.FirstOrDefault(Function(o As ProductRecord) o.Product_Code = ProductType)
        End Function

        ''' <summary>
        ''' Uses the field-and-value form of SelectAll to match Commodity_Name exactly, taking the
        ''' first match or Nothing.
        ''' </summary>
        Public Shared Function GetByCommodityCommodityRecord(Commodity As String) As CommodityListRecord
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of CommodityListRecord)("Commodity_Name", Commodity).FirstOrDefault()
            End Using
        End Function

        Public Shared Function GetAllProductGroupRecords() As List(Of ProductGroupRecord)
            If _ProductGroupList IsNot Nothing Then
                Return _ProductGroupList
            End If

            Using DB As New DBLocal
                _ProductGroupList = DB.DB.SelectAll(Of ProductGroupRecord)()
                Return _ProductGroupList
            End Using
        End Function
        ''' <summary>
        ''' Sorted by ProductGroup_Code in the query. The group-filtered lookups below keep this
        ''' relative order because FindAll preserves list order.
        ''' </summary>
        Public Shared Function GetAllProductRecords() As List(Of ProductRecord)
            If _ProductTypeList IsNot Nothing Then
                Return _ProductTypeList
            End If

            Using DB As New DBLocal
                Dim SearchOptions As New SearchOptions
                SearchOptions.OrderOptions.Add(New OrderByOptions("ProductGroup_Code", OrderByOptions.Order.Ascending))
                _ProductTypeList = DB.DB.SelectAll(Of ProductRecord)(SearchOptions)
                Return _ProductTypeList
            End Using
        End Function
        ''' <summary>
        ''' Returns a new list holding every product in the given group, or an empty list when none
        ''' match.
        ''' </summary>
        Public Shared Function GetByProductGroupProductRecords(ProductGroup As String) As List(Of ProductRecord)
            If _ProductTypeList Is Nothing Then
                GetAllProductRecords()
            End If
            Return _ProductTypeList.FindAll(Function(o As ProductRecord) o.ProductGroup_Code = ProductGroup)
        End Function

        ''' <summary>
        ''' An empty SearchOptions applies no filter or ordering, so this caches every service row
        ''' as stored.
        ''' </summary>
        Public Shared Function GetAllServiceRecords() As List(Of ServiceRecord)
            If _ServicesList IsNot Nothing Then
                Return _ServicesList
            End If

            Using DB As New DBLocal
                _ServicesList = DB.DB.SelectAll(Of ServiceRecord)(New SearchOptions())
                Return _ServicesList
            End Using
        End Function

        Public Shared Function GetByProductGroupServiceRecords(ProductGroup As String) As List(Of ServiceRecord)
            If _ServicesList Is Nothing Then
                GetAllServiceRecords()
            End If

            Return _ServicesList.FindAll(Function(o As ServiceRecord) o.Product_Group = ProductGroup)
        End Function

        ''' <summary>
        ''' A service code is matched together with its product group. The same code can exist in
        ''' several groups, as GetByServiceCodeServiceRecords shows by returning all of them.
        ''' </summary>
        Public Shared Function GetByServiceCodeServiceRecord(ServiceCode As String, ProductGroup As String) As ServiceRecord
            If _ServicesList Is Nothing Then
                GetAllServiceRecords()
            End If

            ' This first happens on the Locator and CloseOut screens, because they show all entries
            Return _ServicesList.Find(Function(o As ServiceRecord) o.Product_Group = ProductGroup AndAlso o.Service = ServiceCode)
        End Function

        ''' <summary>
        ''' Matches on the display name, ServiceName, instead of the code, again limited to one
        ''' product group.
        ''' </summary>
        Public Shared Function GetByServiceNameServiceRecord(Service As String, ProductGroup As String) As ServiceRecord
            If _ServicesList Is Nothing Then
                GetAllServiceRecords()
            End If

            ' This first happens on the Locator and CloseOut screens, because they show all entries
            Return _ServicesList.Find(Function(o As ServiceRecord) o.Product_Group = ProductGroup AndAlso o.ServiceName = Service)
        End Function

        ''' <summary>
        ''' Returns the services with this code from every product group, in cached list order.
        ''' </summary>
        Public Shared Function GetByServiceCodeServiceRecords(ServiceCode As String) As List(Of ServiceRecord)
            If _ServicesList Is Nothing Then
                GetAllServiceRecords()
            End If

            Return _ServicesList.FindAll(Function(o As ServiceRecord) o.Service = ServiceCode)
        End Function

        ''' <summary>
        ''' A caller that already has a DBGlobal open can pass it in, as the Friend overloads do, to
        ''' reuse that connection. The passed DB is not disposed here. Either way the list is sorted
        ''' by Country_Name before it is cached.
        ''' </summary>
        Public Shared Function GetAllCountryRecords(Optional DB As DBGlobal = Nothing) As List(Of CountryRecord)
            If _CountryList IsNot Nothing Then
                Return _CountryList
            End If

            If DB Is Nothing Then
                Using DB1 As New DBGlobal
                    Dim Records As List(Of CountryRecord) = DB1.DB.SelectAll(Of CountryRecord)
                    _CountryList = Records.OrderBy(Function(o As CountryRecord) o.Country_Name).ToList
                    Return _CountryList
                End Using
            Else
                Dim Records As List(Of CountryRecord) = DB.DB.SelectAll(Of CountryRecord)
                _CountryList = Records.OrderBy(Function(o As CountryRecord) o.Country_Name).ToList
                Return _CountryList
            End If
        End Function

        ''' <summary>
        ''' A mask of "NONE", in any case and with surrounding spaces, yields an empty string.
        ''' Otherwise the non-empty masks 1 to 7 are joined with ", " and the trailing separator is
        ''' cut off. For example, masks "NNNN" and "NNNNN" give "Post codes format: NNNN, NNNNN".
        ''' With no masks at all the result stays empty.
        ''' </summary>
        Public Shared Function GetAllPcMasks(Country As CountryRecord) As String
            Dim PcMasks As String = String.Empty

            If Country.PcMask.ToUpper.Trim = "NONE" Then Return PcMasks

            If Not Country.PcMask1 Is Nothing And Country.PcMask1 <> String.Empty Then
                PcMasks &= Country.PcMask1.ToString & ", "
            End If
            If Not Country.PcMask2 Is Nothing And Country.PcMask2 <> String.Empty Then
                PcMasks &= Country.PcMask2.ToString & ", "
            End If
            If Not Country.PcMask3 Is Nothing And Country.PcMask3 <> String.Empty Then
                PcMasks &= Country.PcMask3.ToString & ", "
            End If
            If Not Country.PcMask4 Is Nothing And Country.PcMask4 <> String.Empty Then
                PcMasks &= Country.PcMask4.ToString & ", "
            End If
            If Not Country.PcMask5 Is Nothing And Country.PcMask5 <> String.Empty Then
                PcMasks &= Country.PcMask5.ToString & ", "
            End If
            If Not Country.PcMask6 Is Nothing And Country.PcMask6 <> String.Empty Then
                PcMasks &= Country.PcMask6.ToString & ", "
            End If
            If Not Country.PcMask7 Is Nothing And Country.PcMask7 <> String.Empty Then
                PcMasks &= Country.PcMask7.ToString & ", "
            End If
            ' Substring drops the final two characters, which are the ", " appended after the last
            ' mask.
            If PcMasks.Trim <> String.Empty Then
                PcMasks = "Post codes format: " & PcMasks.Substring(0, PcMasks.Length - 2)
            End If

            Return PcMasks

        End Function

        Public Shared Function GetByCountryCodeCountryRecord(CountryCode As String) As CountryRecord
            If _CountryList Is Nothing Then
                ' This first happens on the Locator screen, because it shows all countries
                GetAllCountryRecords()
            End If

            Return _CountryList.Find(Function(o As CountryRecord) o.ID = CountryCode)
        End Function

        Public Shared Function GetByCountryNameCountryRecord(CountryName As String) As CountryRecord
            If _CountryList Is Nothing Then
                ' This first happens on the Locator screen, because it shows all countries
                GetAllCountryRecords()
            End If

            Return _CountryList.Find(Function(o As CountryRecord) o.Country_Name = CountryName)
        End Function

        ''' <summary>
        ''' Friend overload for callers that hold a DBGlobal, so that a cold cache is filled through
        ''' that connection instead of a new one.
        ''' </summary>
        Friend Shared Function GetByCountryCodeCountryRecord(CountryCode As String, DB As DBGlobal) As CountryRecord
            If _CountryList Is Nothing Then
                ' This first happens on the Locator screen, because it shows all countries
                GetAllCountryRecords(DB)
            End If

            Return _CountryList.Find(Function(o As CountryRecord) o.ID = CountryCode)
        End Function

        Friend Shared Function GetByCountryNameCountryRecord(CountryName As String, DB As DBGlobal) As CountryRecord
            If _CountryList Is Nothing Then
                ' This first happens on the Locator screen, because it shows all countries
                GetAllCountryRecords(DB)
            End If

            Return _CountryList.Find(Function(o As CountryRecord) o.Country_Name = CountryName)
        End Function
#End Region

#Region "Currency Rates"

        ''' <summary>
        ''' Passes the caller's SearchOptions straight to the query. Nothing here is cached.
        ''' </summary>
        Public Shared Function GetCurrenciesRates(SearchOptions As SearchOptions) As List(Of Entities.CurrencyRateRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of Entities.CurrencyRateRecord)(SearchOptions)
            End Using
        End Function

        ''' <summary>
        ''' Reads the stored rates into CurrencyRate objects, filtered to CurrenciesCodes when that
        ''' list is given and not empty. It sends them to the service with UpdateDate, then writes
        ''' every entry back with LastUpdated set to UpdateDate in one transaction. The read
        ''' connection is closed before the remote call, and the write transaction opens only after
        ''' the call succeeds.
        ''' </summary>
        Public Shared Sub UpdateCurrencyRates(UpdateDate As Date, Optional CurrenciesCodes As List(Of String) = Nothing)
            Try

                Dim Currencies As List(Of CurrencyRate) = Nothing

                Using DB As New DBMain
                    Dim SO As New SearchOptions()
                    If CurrenciesCodes IsNot Nothing AndAlso CurrenciesCodes.Count > 0 Then
                        ' EqualsToList restricts the query to codes in the given list. A Nothing
                        ' or empty list adds no filter, so every stored rate is sent.
                        SO.FilterOptions.Add(New FilterByOptions("Code", FilterByOptions.FilterOperatorOptions.EqualsToList, CurrenciesCodes))
                    End If

                    Currencies = DB.DB.SelectAll(Of Entities.CurrencyRateRecord)(SO).ConvertAll(Function(o As Entities.CurrencyRateRecord) New CurrencyRate With {.Code = o.Code,
                                                                                                                            .Rate = o.Rate})
                End Using

                Using Client As New Proxy.Client
                    Dim ClientInfo As ClientInfo = SettingsService.GetClientInfo(False)

                    Dim CallResponse As CallResponse = Nothing

                    CallResponse = Client.GetCurrenciesRates(ClientInfo, UpdateDate, Currencies)
                    If Not CallResponse.Result Then
                        Throw New Exception(CallResponse.Description)
                    End If
                End Using

                Using DB As New DBMain(True)
                    ' Writes back whatever Currencies holds after the service call, using each
                    ' currency's Code as the row to update.
                    For Each Currency In Currencies
                        Dim CurrencyRecord As New Entities.CurrencyRateRecord() With {.Code = Currency.Code,
                                                                                      .LastUpdated = UpdateDate,
                                                                                      .Rate = Currency.Rate}
                        DB.DB.Update(CurrencyRecord)
                    Next
                    DB.DB.CompleteTransaction()
                End Using
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Returns 0 when the currency is unknown in the global list or has no stored rate.
        ''' Otherwise it divides Value by the stored rate and rounds to one digit fewer than the
        ''' digits of Factor. For example, a Factor of 100 gives 2 decimals, so 375 at rate 3.75
        ''' returns 100. A negative Factor rounds to 0 decimals.
        ''' </summary>
        Public Shared Function ConvertValueToUSD(Value As Single, Currency As String) As Single
            Dim CurrencyRecord As Entities.CurrencyRateRecord = Nothing
            Dim CurrencyMainRecord As CurrencyRecord = GetCurrencyRecord(Currency)
            Dim Result As Single = 0

            If CurrencyMainRecord Is Nothing Then Return Result

            Using DB As New DBMain
                CurrencyRecord = DB.DB.SelectByKey(Of Entities.CurrencyRateRecord)(Currency)
            End Using

            If CurrencyRecord IsNot Nothing Then
                Dim RoundDigits As Integer = 0
                If CurrencyMainRecord.Factor >= 0 Then
                    RoundDigits = CurrencyMainRecord.Factor.ToString.Length - 1
                End If
                Result = Math.Round(Value / CurrencyRecord.Rate, RoundDigits)
            End If

            Return Result
        End Function
#End Region

        ''' <summary>
        ''' Replaces every company product type row in one transaction. IDs are renumbered from 1 in
        ''' input order, so three entries get IDs 1, 2 and 3 whatever IDs they had before. An empty
        ''' list leaves the table empty.
        ''' </summary>
        Public Shared Sub SaveCompaniesProductTypes(CompaniesProductTypes As List(Of CompanyProductType))
            Try

                Using DB As New DBMain(True)
                    DB.DB.DeleteAll(Of CompanyProductTypeRecord)()
                    Dim i As Integer = 1
                    For Each CPT In CompaniesProductTypes
                        Dim Record As New CompanyProductTypeRecord() With {.CompanyCode = CPT.CompanyCode,
                                                                        .Dutiable = CPT.Dutiable,
                                                                        .ID = i,
                                                                        .ProductGroup = CPT.ProductGroupCode,
                                                                        .ProductTypeCode = CPT.ProductTypeCode}
                        DB.DB.Add(Record)
                        i += 1
                    Next
                    DB.DB.CompleteTransaction()
                End Using
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' All three filters must match: company code, product group and product type code. The
        ''' result is the first matching row, or Nothing.
        ''' </summary>
        Public Shared Function GetCompanyProductTypeRecord(Entity As String, ProductGroup As String, ProductType As String) As CompanyProductTypeRecord
            Using DB As New DBMain
                Dim SO As New SearchOptions()
                SO.FilterOptions.Add(New FilterByOptions("CompanyCode", FilterByOptions.FilterOperatorOptions.EqualsTo, Entity))
                SO.FilterOptions.Add(New FilterByOptions("ProductGroup", FilterByOptions.FilterOperatorOptions.EqualsTo, ProductGroup))
                SO.FilterOptions.Add(New FilterByOptions("ProductTypeCode", FilterByOptions.FilterOperatorOptions.EqualsTo, ProductType))

                Return DB.DB.SelectAll(Of CompanyProductTypeRecord)(SO).FirstOrDefault
            End Using
        End Function

#Region "Codes lists"

        Public Shared Function GetAllCountriesCodes() As List(Of CountryCodeRecord)
            Using DB As New DBMain
                Return DB.DB.SelectAll(Of CountryCodeRecord)()
            End Using
        End Function

        ''' <summary>
        ''' The argument's length picks the lookup. Two characters are read by the record key, three
        ''' characters are matched against the Iso field, and any other length returns Nothing
        ''' without a query.
        ''' </summary>
        Public Shared Function GetCountryCode(CodeOrIso As String) As CountryCodeRecord
            Dim Result As CountryCodeRecord = Nothing

            Using DB As New DBMain
                If CodeOrIso.Length = 2 Then
                    Result = DB.DB.SelectByKey(Of CountryCodeRecord)(CodeOrIso)
                ElseIf CodeOrIso.Length = 3 Then
                    Dim SO As New SearchOptions
                    SO.FilterOptions.Add(New FilterByOptions("Iso", FilterByOptions.FilterOperatorOptions.EqualsTo, CodeOrIso))
                    Result = DB.DB.SelectAll(Of CountryCodeRecord)(SO).FirstOrDefault
                End If
            End Using

            Return Result

        End Function

        ''' <summary>
        ''' Fetches the full list of country codes and replaces every stored row within one
        ''' transaction. The delete happens only after the remote call has succeeded.
        ''' </summary>
        Public Shared Sub UpdateCountriesCodes()
            Try
                Dim Countries As List(Of CountryCodeRecord) = Nothing
                Dim CallResponse As CallResponse = Nothing
                Using Client As New Proxy.Client
                    Dim ClientInfo As ClientInfo = SettingsService.GetClientInfo(False)

                    CallResponse = Client.GetCountriesCodes(ClientInfo, Countries)
                    If Not CallResponse.Result Then
                        Throw New Exception(CallResponse.Description)
                    End If
                End Using
                Using DB As New DBMain(True)
                    DB.DB.DeleteAll(Of CountryCodeRecord)()
                    For Each Country In Countries
                        DB.DB.Add(Country)
                    Next
                    DB.DB.CompleteTransaction()
                End Using

            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Refreshes the short-code flags only for the countries listed in SupportedCountriesCodes
        ''' that also come back from the service. Each country is read from ShortCodeApiService and
        ''' written in its own DBGlobal transaction. A country missing from DBGlobal is skipped;
        ''' leaving the Using through Continue For disposes that connection without calling
        ''' CompleteTransaction. Errors are rethrown with the method name prefixed.
        ''' </summary>
        Public Shared Sub UpdateShortCodeStatus()
            Try
                Dim SupportedCountriesCodes() As String = {"SA", "AE"}

                Dim Countries As List(Of CountryCodeRecord) = Nothing
                Dim CallResponse As CallResponse
                Using Client As New Proxy.Client
                    Dim ClientInfo As ClientInfo = SettingsService.GetClientInfo(False)

                    CallResponse = Client.GetCountriesCodes(ClientInfo, Countries)
                    If Not CallResponse.Result Then
                        Throw New Exception(CallResponse.Description)
                    End If
                End Using

                ' An empty or Nothing reply ends the method before any update, which also leaves
                ' _CountryList as it was.
                If Countries Is Nothing OrElse Countries.Count = 0 Then Exit Sub

                Dim CurrentCountriesCodes As List(Of CountryCodeRecord) = Countries.Where(Function(c) SupportedCountriesCodes.Contains(c.Code)).ToList

                For Each CC In CurrentCountriesCodes

                    Dim ShortCodeEnabled As Boolean = ShortCodeApiService.IsShortCodeEnabled(CC.Code)
                    Dim ShortCodeEnforced As Boolean = ShortCodeApiService.IsShortCodeEnforced(CC.Code)

                    Using DB As New DBGlobal(True)

                        Dim Country As CountryRecord = DB.DB.SelectByKey(Of CountryRecord)(CC.Code)

                        If Country Is Nothing Then Continue For

                        Country.ShortCodeEnabled = ShortCodeEnabled
                        Country.ShortCodeEnforced = ShortCodeEnforced

                        DB.DB.Update(Country)
                        DB.DB.CompleteTransaction()

                    End Using

                Next

                ' Clears the country cache so that the next country lookup reloads the records
                ' with their new ShortCodeEnabled and ShortCodeEnforced values.
                _CountryList = Nothing

            Catch ex As Exception
                Throw New Exception("UpdateShortCodeStatus failed: " & ex.Message)
            End Try
        End Sub

#End Region

#Region "Allowed Cod Currencies"

        ''' <summary>
        ''' On a cache miss the entry is fetched and the method calls itself once more.
        ''' FetchAllowedCodCurrency either adds an entry for the same Entity and Type or throws, so
        ''' the second call finds it. The check is an exact, case-sensitive match against the cached
        ''' codes.
        ''' </summary>
        Public Shared Function IsAllowedCodCurrencyForEntity(Entity As String, CurrencyCode As String, Type As AllowedForTypeEnum) As Boolean
            Dim AllowedCodCurrency As AllowedCodCurrency = Nothing

            If TryParseAllowedCodCurrencies(Entity, Type, AllowedCodCurrency) Then
                Return AllowedCodCurrency.CurrenciesCodes.Contains(CurrencyCode)
            Else
                FetchAllowedCodCurrency(Entity, Type)
                Return IsAllowedCodCurrencyForEntity(Entity, CurrencyCode, Type)
            End If
        End Function

        Private Shared Function TryParseAllowedCodCurrencies(Entity As String, Type As AllowedForTypeEnum, ByRef AllowedCodCurrency As AllowedCodCurrency) As Boolean
            AllowedCodCurrency = AllowedCodCurrencies.FirstOrDefault(Function(o) o.Entity = Entity AndAlso o.Type = Type)
            Return AllowedCodCurrency IsNot Nothing
        End Function

        Private Shared Sub FetchAllowedCodCurrency(Entity As String, Type As AllowedForTypeEnum)
            Using Client As New Proxy.Client
                Dim ClientInfo As ClientInfo = SettingsService.GetClientInfo(False)

                Dim CallResponse As CallResponse = Nothing

                ' Origin and Destination map to separate service calls. Both return the allowed
                ' codes as a comma-separated string in AdditionalData.
                Select Case Type
                    Case AllowedForTypeEnum.Origin
                        CallResponse = Client.GetOriginAllowedCodCurrencies(ClientInfo,
                                                                            Entity)
                    Case AllowedForTypeEnum.Destination
                        CallResponse = Client.GetDestinationAllowedCodCurrencies(ClientInfo,
                                                                                 Entity)
                End Select

                If Not CallResponse.Result Then
                    Throw New Exception(CallResponse.Description)
                End If

                ' Empty segments are dropped by RemoveEmptyEntries, so "A,,B," gives two codes,
                ' "A" and "B". An empty AdditionalData is still cached, as an entry with no codes,
                ' which makes the check return False.
                _AllowedCodCurrencies.Add(New AllowedCodCurrency With {
                                          .Entity = Entity,
                                          .Type = Type,
                                          .CurrenciesCodes = CallResponse.AdditionalData.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
                                          })
            End Using
        End Sub

#End Region

#Region "Gst Rules"

        ''' <summary>
        ''' Sorted by Type and then by Priority, and cached once. This order decides which rule
        ''' GetApplicableGstRule picks first.
        ''' </summary>
        Public Shared Function GetGstRules() As List(Of GstRuleRecord)
            If _GstRules IsNot Nothing Then Return _GstRules

            Using DB As New DBMain
                Dim SO As New SearchOptions
                SO.OrderOptions.Add(New OrderByOptions("Type", OrderByOptions.Order.Ascending))
                SO.OrderOptions.Add(New OrderByOptions("Priority", OrderByOptions.Order.Ascending))
                _GstRules = DB.DB.SelectAll(Of GstRuleRecord)(SO)

                Return _GstRules
            End Using
        End Function

        ''' <summary>
        ''' Walks the rules in cached order and returns the first one whose processor reports that
        ''' it applies, or Nothing when none does. A new processor is created for each rule on each
        ''' call: Type.GetType resolves ProcessorName, and Activator.CreateInstance needs a public
        ''' parameterless constructor. The name must be assembly-qualified unless the type is in the
        ''' calling assembly or mscorlib.
        ''' </summary>
        Public Shared Function GetApplicableGstRule(Waybill As WaybillRecord, Product As ProductRecord) As GstRuleRecord
            Dim Rule As GstRuleRecord = Nothing
            Dim Rules As List(Of GstRuleRecord) = GetGstRules()

            For Each GstRule In Rules
                If CType(Activator.CreateInstance(Type.GetType(GstRule.ProcessorName), False), IGstRuleProcessor).DoesRuleApply(Waybill, Product) Then
                    Rule = GstRule
                    Exit For
                End If
            Next

            Return Rule
        End Function

#End Region

#Region "EORI"

        ''' <summary>
        ''' Built once; like GetBooleanValues, every caller receives the same list instance.
        ''' </summary>
        Public Shared Function GetExporterTypeValues() As List(Of String)
            If _ExporterTypeList IsNot Nothing Then Return _ExporterTypeList

            _ExporterTypeList = New List(Of String)
            _ExporterTypeList.AddRange(New String() {"UT", "Bond", "Not Applicable"})
            Return _ExporterTypeList
        End Function

        ''' <summary>
        ''' Settings are cached per Country value. A miss fetches them and then reads the entry
        ''' FetchEORICountryCodes has just stored under that key.
        ''' </summary>
        Public Shared Function GetEORICountryCodes(Optional Country As String = "") As EORIValidationInfo
            If _EORICountryCodeList IsNot Nothing AndAlso _EORICountryCodeList.ContainsKey(Country) Then
                Return _EORICountryCodeList(Country)
            Else
                FetchEORICountryCodes(Country)
                Return _EORICountryCodeList(Country)
            End If
        End Function

        ''' <summary>
        ''' Both service calls are made before either result is checked. A failure in either one
        ''' throws before the dictionary is touched. Validation counts as active only when
        ''' AdditionalData is exactly "1". The country codes come from a comma-separated list with
        ''' empty parts removed.
        ''' </summary>
        Private Shared Sub FetchEORICountryCodes(Country As Object)
            Using Client As New Proxy.Client
                Dim ClientInfo As ClientInfo = SettingsService.GetClientInfo(False)

                Dim CallResponse As CallResponse = Nothing
                Dim ValidationResponse As CallResponse = Nothing

                CallResponse = Client.GetEORICountries(ClientInfo, Country, "")
                ValidationResponse = Client.GetEORIValidationSetting(ClientInfo, Country, "")

                If Not CallResponse.Result Then
                    Throw New Exception(CallResponse.Description)
                End If

                If Not ValidationResponse.Result Then
                    Throw New Exception(ValidationResponse.Description)
                End If

                If _EORICountryCodeList Is Nothing Then _EORICountryCodeList = New Dictionary(Of String, EORIValidationInfo)

                _EORICountryCodeList(Country) = New EORIValidationInfo With {
                                          .IsValidationActive = "1".Equals(ValidationResponse.AdditionalData),
                                          .CountryCodes = CallResponse.AdditionalData.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
                                          }
            End Using
        End Sub

#End Region

    End Class
End Namespace
