' Declares the WCF contract for searching, calculating, account-matching, settling and saving HAWB
' charges, along with the lookups they use. Most searches share one shape: a SearchOptions filter,
' optional PageSize and PageIndex, and a ByRef RecordCount that WCF sends back in the reply.
' Calculation and identification each come in two forms. The request-reply form returns the
' updated record through ByRef arguments. The one-way form takes IDs and returns nothing. Batch
' calculation takes a Guid, which is the type CreateHAWBChargesSession returns.
Imports Elsazo.Core
Imports Elsazo.AlbeRel.ExpAcc.Contracts.Entities
Imports System.ServiceModel

<ServiceContract()> _
Public Interface IHAWBChargeService

    ''' <summary>
    ''' VB applies optional defaults at the call site, so they help only callers built against this
    ''' interface. Nothing for an Integer is 0, so an omitted PageSize or PageIndex is sent as 0.
    ''' RecordCount is ByRef, so its value returns in the reply.
    ''' </summary>
    <OperationContract()> _
    Function SearchHawbCharges(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of HAWBCharge)

    ''' <summary>
    ''' Obsolete only raises a compiler warning for callers; the operation stays in the contract and
    ''' WCF still dispatches it.
    ''' </summary>
    <Obsolete("This method is deprecated, use CustomerService.GetCustomerSettings instead.")> _
    <OperationContract()> _
    Function GetCustomerSettings(ByVal AccountID As Long, ByVal ProductGroup As String) As CustomerSetting

    <OperationContract()> _
    Function SearchHawbChargesExtraDetails(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of HAWBChargeExtraDetail)

    <OperationContract()> _
    Function SearchHawbChargesAccounts(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of HAWBChargeAccountsIdentification)

    <OperationContract()> _
    Function SearchEntitySettings(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of EntitySetting)

    ''' <summary>
    ''' The result is a CallResponse, not the SettleShipmentChargesStatuses enum. ContextParam
    ''' defaults to Nothing, so a call that omits it sends no dictionary.
    ''' </summary>
    <OperationContract()> _
    Function SettleHAWBChargesUsingCreditCard(ByVal HAWBChargeRecords As List(Of HAWBChargeEntity), ByVal SourceID As Integer, ByVal CustomerReference As String, ByVal CustomerEmail As String, ByVal MerchantID As Integer, ByVal CreditCardEntity As CreditCardEntity, Optional ByVal ForceUSD As Boolean = False, Optional ByVal Comments1 As String = "", Optional ByVal ContextParam As Dictionary(Of String, String) = Nothing, Optional ByVal Reference2 As String = "", Optional ByVal Reference3 As String = "", Optional ByVal UserID As String = "") As CallResponse

    ''' <summary>
    ''' After MerchantID this takes two parameters, WalletSourceID and an optional WalletEntity,
    ''' where the credit-card form takes one CreditCardEntity. Every later parameter therefore sits
    ''' one position further on, which matters to positional callers.
    ''' </summary>
    <OperationContract()> _
    Function SettleHAWBChargesUsingWallet(ByVal HAWBChargeRecords As List(Of HAWBChargeEntity), ByVal SourceID As Integer, ByVal CustomerReference As String, ByVal CustomerEmail As String, ByVal MerchantID As Integer, ByVal WalletSourceID As Integer, Optional ByVal WalletEntity As WalletCardEntity = Nothing, Optional ByVal ForceUSD As Boolean = False, Optional ByVal Comments1 As String = "", Optional ByVal ContextParam As Dictionary(Of String, String) = Nothing, Optional ByVal Reference2 As String = "", Optional ByVal Reference3 As String = "", Optional ByVal UserID As String = "") As CallResponse

    ''' <summary>
    ''' ChargeRecord and FatalError are ByRef, so the reply carries back the recalculated record and
    ''' the error flag. The Boolean result is a separate value from FatalError.
    ''' </summary>
    <OperationContract()> _
    Function CalculateHAWBCharge(ByRef ChargeRecord As HAWBCharge, ByVal RateSheetID As Integer, ByRef FatalError As Boolean) As Boolean

    <OperationContract()> _
    Function CalculateHAWBCharge2(ByRef ChargeRecord As HAWBCharge, ByVal RateSheetID As Integer, ByRef FatalError As Boolean, ByRef AdditionalChargesRecords As List(Of HAWBChargesAddCharge)) As Boolean

    ''' <summary>
    ''' Follows the CalculateHAWBCharge pattern with an AccountID in place of the RateSheetID.
    ''' </summary>
    <OperationContract()> _
    Function IdentifyHAWBChargeAccount(ByRef ChargeRecord As HAWBCharge, ByVal AccountID As Integer, ByRef FatalError As Boolean) As Boolean

    <OperationContract()> _
    Function AllowedChargesSearch(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of AllowedChargeExtraDetail)

    <OperationContract()> _
    Function ShipmentServicesSearch(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of ShipmentService)

    <OperationContract()> _
    Function QuotationSearch(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of Quotation)

    ''' <summary>
    ''' The quotation header and its detail list go in one call; SaveQuotationDetailsRecord saves a
    ''' single detail on its own.
    ''' </summary>
    <OperationContract()> _
    Sub SaveQuotationRecord(ByVal OriginalRecord As Quotation, ByVal QuotationDetails As List(Of QuotationDetail))

    <OperationContract()> _
    Function SearchQuotationDetails(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of QuotationDetail)

    <OperationContract()> _
    Sub SaveQuotationDetailsRecord(ByVal OriginalRecord As QuotationDetail)

    ''' <summary>
    ''' This operation is one-way, so no result or fault from the save reaches the caller. On the
    ''' wire it is named SaveCharge, so clients and this interface use different names for it.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Name:="SaveCharge")> _
    Sub SaveCharges(ByVal ChargeRecords As List(Of HAWBCharge), Optional ByVal UserComments As String = "", Optional ByVal AddOtherAmounts As List(Of HAWBChargesAddCharge) = Nothing)

    <operationContract()> _
    Function GetHawbChargesRecordByID(ByVal ChargeID As Integer) As HAWBCharge

    <OperationContract()> _
    Function SearchPostCodes(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of PostCode)

    <operationContract()> _
    Function GetHawbChargesRecordByHawbId(ByVal HawbId As Integer) As List(Of HAWBCharge)


    <operationContract()> _
    Function SearchAddressesAccountingDetails(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of AddressAccountingDetail)

    <operationContract()> _
    Function GetAddressAccountingDetailNote(ByVal CountryCode As String, ByVal CityName As String, ByVal ZipCode As String) As String

    ''' <summary>
    ''' This operation is one-way and takes all its charges in the single HAWBChargeIDs string. The
    ''' caller cannot learn from the call whether any calculation succeeded.
    ''' </summary>
    <OperationContract(IsOneWay:=True)> _
    Sub CalculateHAWBCharges(ByVal HAWBChargeIDs As String, ByVal RateSheetID As Integer)

    <OperationContract(IsOneWay:=True)> _
    Sub IdentifyHAWBChargesAccounts(ByVal HAWBChargeIDs As String, ByVal AccountID As Integer)

    <OperationContract(IsOneWay:=True)> _
    Sub ProcessHAWBCharge(ByVal HAWBID As Int32, ByVal Route As String, Optional ByVal RefreshCharge As Boolean = False, Optional Linehauler As String = "")

    <operationContract()> _
    Function SearchChargesCodes(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of ChargesCode)

    <operationContract()> _
    Function SearchUserChargeCodes(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of UserChargesCode)

    ''' <summary>
    ''' This overloads CalculateHAWBCharges above. WCF needs distinct operation names within a
    ''' contract, so the overload is exposed as CalcHAWBCharges. Without that Name, the service
    ''' description would fail to load.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Name:="CalcHAWBCharges")> _
    Sub CalculateHAWBCharges(ByVal SessionGuid As Guid, ByVal ChargeIds As IEnumerable(Of Integer), ByVal RateSheetID As Integer, ByVal CompanyCode As String, ByVal CreatedBy As String)

    ''' <summary>
    ''' Session searches take a SearchQuery and an optional OrderBy list, not a SearchOptions
    ''' filter.
    ''' </summary>
    <operationContract()> _
    Function SearchHAWBChargesSessions(ByVal SearchInput As SearchQuery, Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of HAWBChargesSession)

    ''' <summary>
    ''' The returned Guid is the type the session-based CalcHAWBCharges operation takes. Operation
    ''' is passed through as a Byte whose values are not defined here.
    ''' </summary>
    <OperationContract()> _
    Function CreateHAWBChargesSession(ByVal UserID As String, ByVal TotalCharges As Integer, ByVal Operation As Byte) As Guid

    <operationContract()> _
    Function SearchHAWBChargesSessionDetails(ByVal SearchInput As SearchQuery, Optional ByVal OrderBy As IEnumerable(Of OrderByOptions) = Nothing, Optional ByVal PageSize As Integer = Nothing, Optional ByVal PageIndex As Integer = Nothing, Optional ByRef RecordCount As Integer = Nothing) As List(Of HAWBChargesSessionDetails)

    ''' <summary>
    ''' Follows the CalculateHAWBCharge2 pattern with a SurchargeType integer in place of the
    ''' RateSheetID.
    ''' </summary>
    <OperationContract()> _
    Function CalculateSurcharge(ByRef ChargeRecord As HAWBCharge, ByVal SurchargeType As Integer, ByRef FatalError As Boolean, ByRef AdditionalChargesRecords As List(Of HAWBChargesAddCharge)) As Boolean

End Interface
