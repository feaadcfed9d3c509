' Declares the WCF service contract for customer account data: paged searches over contracts, HAWB
' ranges, services, settings, weight factors, allowed shippers, rate-sheet links, CRM account
' types, properties and categories, plus single-record lookups, saves and deletes. Every member
' carries OperationContract, so each one is an operation of the service marked by ServiceContract.
' Most searches share one shape: a SearchOptions filter, optional PageSize and PageIndex
' defaulting to 0, and a ByRef RecordCount that WCF sends back to the caller in the reply. Two
' searches take a SearchQuery with ordering options instead, and one of them returns a Task of a
' tuple rather than using a ByRef parameter.
Imports System.ServiceModel
Imports Elsazo.Core
<ServiceContract()>
Public Interface ICustomerService
    ''' <summary>
    ''' Has the same parameters and return type as SearchCustomerContracts and differs only in
    ''' operation name, so which extra details it fills in is left to the implementation.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerContractsWithExtraDetails(ByVal SearchInput As SearchOptions,
                                                     Optional ByVal PageSize As Integer = 0,
                                                     Optional ByVal PageIndex As Integer = 0,
                                                     Optional ByRef RecordCount As Integer = 0) As List(Of CustomerContract)
    ''' <summary>
    ''' Shares its full signature with SearchCustomerHawbRanges; both return CustomerHAWBRange lists
    ''' under separate operation names.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerHawbRangesWithRangeType(ByVal SearchInput As SearchOptions,
                                                   Optional ByVal PageSize As Integer = 0,
                                                   Optional ByVal PageIndex As Integer = 0,
                                                   Optional ByRef RecordCount As Integer = 0) As List(Of CustomerHAWBRange)

    ''' <summary>
    ''' Returns CustomerProperty rows, the same element type and parameter list as
    ''' SearchCustomerProperties.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerServices(ByVal SearchInput As SearchOptions,
                                    Optional ByVal PageSize As Integer = 0,
                                    Optional ByVal PageIndex As Integer = 0,
                                    Optional ByRef RecordCount As Integer = 0) As List(Of CustomerProperty)

    ''' <summary>
    ''' Paged list form of customer settings; GetCustomerSettings and GetCustomerSettingsByNumber
    ''' return one CustomerSetting instead.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerSettings(ByVal SearchInput As SearchOptions,
                                    Optional ByVal PageSize As Integer = 0,
                                    Optional ByVal PageIndex As Integer = 0,
                                    Optional ByRef RecordCount As Integer = 0) As List(Of CustomerSetting)


    ''' <summary>
    ''' Answers with an ExpAccUser record rather than a Boolean, for a user ID and product group
    ''' passed as plain strings.
    ''' </summary>
    <OperationContract()>
    Function CheckUserAccess(ByVal userID As String,
                             ByVal productGroup As String) As ExpAccUser

    ''' <summary>
    ''' Read half of a pair with UpdateCustomerInvoiceReportID, both keyed by the integer customer
    ''' ID.
    ''' </summary>
    <OperationContract()>
    Function GetInvoiceReportID(ByVal customerID As Integer) As Integer
    ''' <summary>
    ''' As a Sub on a two-way operation, the caller gets only completion or a fault back, not the
    ''' stored value.
    ''' </summary>
    <OperationContract()>
    Sub UpdateCustomerInvoiceReportID(ByVal customerID As Integer, ByVal reportID As Integer)

    ''' <summary>
    ''' Takes only the record ID and no target status, and returns the AllowedShipperRecord so the
    ''' caller can read the resulting state.
    ''' </summary>
    <OperationContract()>
    Function UpdateAllowedShipperStatus(ByVal allowedShipperID As Integer) As Entities.AllowedShipperRecord

    ''' <summary>
    ''' Add, Delete, Search and Update work on CustomerHAWBRangeExtraDetail despite their generic
    ''' names; Record is ByRef, so WCF carries the record back to the caller after the service has
    ''' handled it.
    ''' </summary>
    <OperationContract()>
    Sub Add(ByRef Record As CustomerHAWBRangeExtraDetail)

    <OperationContract()>
    Sub Delete(ByVal Record As CustomerHAWBRangeExtraDetail)

    <OperationContract()>
    Function Search(ByVal SearchInput As SearchOptions,
                    Optional ByVal PageSize As Integer = 0,
                    Optional ByVal PageIndex As Integer = 0,
                    Optional ByRef RecordCount As Integer = 0) As List(Of CustomerHAWBRangeExtraDetail)

    ''' <summary>
    ''' Receives both the original and the updated copy, so the implementation has the before and
    ''' after values of the record.
    ''' </summary>
    <OperationContract()>
    Sub Update(ByVal OriginalRecord As CustomerHAWBRangeExtraDetail,
               ByVal UpdatedRecord As CustomerHAWBRangeExtraDetail)

    ''' <summary>
    ''' Looks up settings by Long account ID and product group; GetCustomerSettingsByNumber reaches
    ''' the same type by customer number and entity.
    ''' </summary>
    <OperationContract()>
    Function GetCustomerSettings(ByVal AccountID As Long, ByVal ProductGroup As String) As CustomerSetting

    <OperationContract()>
    Function SearchCustomerContracts(ByVal SearchInput As SearchOptions,
                                     Optional ByVal PageSize As Integer = 0,
                                     Optional ByVal PageIndex As Integer = 0,
                                     Optional ByRef RecordCount As Integer = 0) As List(Of CustomerContract)
    <OperationContract()>
    Function GetCustomerSettingsByNumber(ByVal CustomerNumber As String, ByVal Entity As String, ByVal ProductGroup As String) As CustomerSetting

    <OperationContract()>
    Function SearchCustomerHawbRanges(ByVal SearchInput As SearchOptions,
                                      Optional ByVal PageSize As Integer = 0,
                                      Optional ByVal PageIndex As Integer = 0,
                                      Optional ByRef RecordCount As Integer = 0) As List(Of CustomerHAWBRange)

    ''' <summary>
    ''' Despite the Search prefix, takes one ID and returns a single CustomersHAWBRangesType, not a
    ''' list.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerHawbRangesTypes(ByVal ID As Integer) As CustomersHAWBRangesType

    <OperationContract()>
    Function SearchCustomerWeightFactors(ByVal SearchInput As SearchOptions,
                                      Optional ByVal PageSize As Integer = 0,
                                      Optional ByVal PageIndex As Integer = 0,
                                      Optional ByRef RecordCount As Integer = 0) As List(Of CustomerWeightFactor)

    ''' <summary>
    ''' Returns a string-to-string Dictionary and has no paging or RecordCount parameters, unlike
    ''' the other SearchOptions searches.
    ''' </summary>
    <OperationContract()>
    Function SearchCurrencies(ByVal SearchInput As SearchOptions) As Dictionary(Of String, String)

    ''' <summary>
    ''' ProductGroup has no passing modifier, which VB treats as ByVal.
    ''' </summary>
    <OperationContract()>
    Function LookupProductType(ProductGroup As String) As List(Of ProductType)

    ''' <summary>
    ''' This search and the next two return element types from the Entities namespace.
    ''' </summary>
    <OperationContract()>
    Function SearchAllowedShippers(ByVal SearchInput As SearchOptions,
                                      Optional ByVal PageSize As Integer = 0,
                                      Optional ByVal PageIndex As Integer = 0,
                                      Optional ByRef RecordCount As Integer = 0) As List(Of Entities.AllowedShipperRecord)
    <OperationContract()>
    Function SearchRateSheetsVSAccounts(ByVal SearchInput As SearchOptions,
                                      Optional ByVal PageSize As Integer = 0,
                                      Optional ByVal PageIndex As Integer = 0,
                                      Optional ByRef RecordCount As Integer = 0) As List(Of Entities.RateSheetVSAccount)

    <OperationContract()>
    Function SearchCRMAccountTypes(ByVal SearchInput As SearchOptions,
                                      Optional ByVal PageSize As Integer = 0,
                                      Optional ByVal PageIndex As Integer = 0,
                                      Optional ByRef RecordCount As Integer = 0) As List(Of Entities.CRMAccountType)
    ''' <summary>
    ''' Saves one setting without a reply value; SaveListOfCustomerSettings below handles a list and
    ''' reports the outcome as a Boolean.
    ''' </summary>
    <OperationContract()>
    Sub SaveCustomerSetting(ByVal CustomerSettingRecord As CustomerSetting)
    <OperationContract()>
    Function SaveListOfCustomerSettings(ByVal CustomerSettingRecords As List(Of CustomerSetting)) As Boolean

    ''' <summary>
    ''' Both delete operations take the whole record rather than an ID and return a Boolean.
    ''' </summary>
    <OperationContract()>
    Function DeleteRateSheetVSAccountRecord(Record As Entities.RateSheetVSAccount) As Boolean

    <OperationContract()>
    Function DeleteCustomerWeightFactor(Record As CustomerWeightFactor) As Boolean

    ''' <summary>
    ''' Returns a CustomerHAWBRange, so the caller gets the record as the service holds it after
    ''' saving.
    ''' </summary>
    <OperationContract()>
    Function SaveCustomerHAWBRange(ByVal CustomerHAWBRangeRecord As CustomerHAWBRange) As CustomerHAWBRange
    ''' <summary>
    ''' Identifies the range by ID and passes the acting user as a string.
    ''' </summary>
    <OperationContract()>
    Sub DeactivateCustomerHawbRange(ID As Integer, User As String)
    <OperationContract()>
    Function SearchCustomerProperties(ByVal SearchInput As SearchOptions,
                                    Optional ByVal PageSize As Integer = 0,
                                    Optional ByVal PageIndex As Integer = 0,
                                    Optional ByRef RecordCount As Integer = 0) As List(Of CustomerProperty)

    ''' <summary>
    ''' Despite the plural name, takes one ID and returns a single CustomerProperty.
    ''' </summary>
    <OperationContract()>
    Function GetCustomerProperties(ByVal ID As Integer) As CustomerProperty

    ''' <summary>
    ''' Category searches: SearchCategories filters by SearchOptions, GetChildCategories pages the
    ''' children of one CategoryId, and GetParentCategory walks one level up.
    ''' </summary>
    <OperationContract()>
    Function SearchCategories(ByVal SearchInput As SearchOptions,
                              Optional ByVal PageSize As Integer = 0,
                              Optional ByVal PageIndex As Integer = 0,
                              Optional ByRef RecordCount As Integer = 0) As List(Of Category)

    <OperationContract()>
    Function GetChildCategories(CategoryId As Integer,
                                Optional ByVal PageSize As Integer = 0,
                                Optional ByVal PageIndex As Integer = 0,
                                Optional ByRef RecordCount As Integer = 0) As List(Of Category)

    <OperationContract()>
    Function GetParentCategory(ByVal CategoryId As Integer) As Category

    ''' <summary>
    ''' CustomerProperty is ByRef in both save and remove, so the record goes back to the caller
    ''' with any changes the service made.
    ''' </summary>
    <OperationContract()>
    Sub SaveCustomerProperty(ByRef CustomerProperty As CustomerProperty)

    <OperationContract()>
    Function RemoveCustomerProperty(ByRef CustomerProperty As CustomerProperty) As Boolean

    ''' <summary>
    ''' Uses SearchQuery with a required list of OrderByOptions in place of SearchOptions, while
    ''' keeping the ByRef RecordCount pattern.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerHAWBRangesReturned(ByVal SearchQuery As SearchQuery,
                                              ByVal OrderByOptions As List(Of OrderByOptions),
                                              Optional ByVal PageSize As Integer = 0,
                                              Optional ByVal PageIndex As Integer = 0,
                                              Optional ByRef RecordCount As Integer = 0) As List(Of CustomerHAWBRangeReturned)

    ''' <summary>
    ''' Takes no arguments and returns every setting property definition the service exposes.
    ''' </summary>
    <OperationContract()>
    Function GetCustomerSettingsPropertiesDefinitions() As List(Of CustomerSettingPropertyDefinition)

    ''' <summary>
    ''' Task-based instead of ByRef: an implementation written as a VB Async function, which cannot
    ''' take ByRef parameters, returns the rows and an Integer together in the tuple, and
    ''' OrderByOptions may be left as Nothing.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerSettingsProperties(ByVal SearchQuery As SearchQuery,
                                    Optional ByVal OrderByOptions As List(Of OrderByOptions) = Nothing,
                                    Optional ByVal PageSize As Integer = 0,
                                    Optional ByVal PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of CustomerSettingPropertyDto), Integer))

End Interface
