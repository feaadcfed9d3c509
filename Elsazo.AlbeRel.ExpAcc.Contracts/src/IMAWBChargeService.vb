' Declares the WCF contract for MAWB charges, supplier invoices and their settlement, and it
' inherits every member of Core.ExcelImport.IExcelImport_V_2. SettleMAWBsCharges receives the
' charges as one XML string, together with invoice totals, rates and dates. GetSettlementSession
' returns a MAWBChargesSessionDto for a Guid; SettleMAWBCharges accepts that DTO type, and Exclude
' takes a MAWB id with a Guid. Most searches use paged SearchOptions. AdvancedSearchMAWBInvoices
' and SearchMAWBCharges also take a SearchQuery.
Imports System.ServiceModel
Imports Elsazo.AlbeRel.ExpAcc.Contracts.Entities
Imports Elsazo.Core

<ServiceContract()> _
Public Interface IMAWBChargeService
    Inherits Core.ExcelImport.IExcelImport_V_2

    ''' <summary>
    ''' This contract does not define the layout of MAWBsChargesXML, so client and service must
    ''' agree on it elsewhere. Reference is the only optional parameter.
    ''' </summary>
    <OperationContract()> _
     Function SettleMAWBsCharges(ByVal MAWBsChargesXML As String, _
                                  ByVal SupplierID As Integer, _
                                  ByVal TotalAmount As Double, _
                                  ByVal SupplierInvoice As String, _
                                  ByVal InvoiceDate As DateTime, _
                                  ByVal EstimateWgt As Double, _
                                  ByVal ExchangeRate As Double, _
                                  ByVal SupplierCurrency As String, _
                                  ByVal TotalEstAmount As Double, _
                                  ByVal AccDate As DateTime, _
                                  ByVal UserID As String, Optional ByVal Reference As String = "") As String

    ''' <summary>
    ''' Nothing for Int32 is 0, so omitted paging arguments arrive as 0; RecordCount returns to the
    ''' caller by reference.
    ''' </summary>
    <operationContract()> _
    Function SearchMAWBInvoices(ByVal SearchInput As SearchOptions, Optional ByVal PageSize As Int32 = Nothing, Optional ByVal PageIndex As Int32 = Nothing, Optional ByRef RecordCount As Int32 = Nothing) As List(Of MAWBInvoice)

    <operationContract()> _
    Function AdvancedSearchMAWBInvoices(ByVal SearchInput As SearchOptions, ByVal ManySearchInput As SearchQuery, Optional ByVal PageSize As Int32 = Nothing, Optional ByVal PageIndex As Int32 = Nothing, Optional ByRef RecordCount As Int32 = Nothing) As List(Of MAWBInvoiceDetailsDto)

    ''' <summary>
    ''' Gets MAWB charges based on a related conditions
    ''' </summary>    
    <OperationContract()> _
    Function SearchMAWBCharges(ByVal SQ As SearchQuery, _
                                ByVal OrderBy As IEnumerable(Of OrderByOptions), _
                                ByVal PageIndex As Int32, _
                                ByVal PageSize As Int32, _
                                ByVal Count As Int32) As List(Of MAWBCharge)

    ''' <summary>
    ''' All invoice IDs travel in one string whose format is not defined here.
    ''' </summary>
    <OperationContract()> _
    Function MarkMAWBInvoicesAsTransfered(ByVal InvoicesIDs As String) As CallResponse

    <OperationContract()> _
    Function GetSettlementSession(ByVal guid As Guid) As MAWBChargesSessionDto

    <OperationContract()> _
    Function SettleMAWBCharges(ByVal MAWBsChargesSessionDto As MAWBChargesSessionDto) As String

    <OperationContract()> _
    Function Exclude(ByVal mawbId As Integer, ByVal guid As Guid) As String

    <OperationContract()> _
    Function GetMAWBInvoiceDtoSupplierDetails(ByVal MAWBInvoiceList As List(Of MAWBInvoice)) As List(Of MAWBInvoiceDetailsDto)

    ''' <summary>
    ''' Export documents data to excel
    ''' </summary>    
    ''' <returns>The Excel document data</returns>
    <OperationContract()> _
    Function ExportDocumentToExcel(ByVal SearchInput As SearchOptions, ByVal FieldsName As List(Of String), _
                           Optional ByVal PageSize As Int32 = Nothing, Optional ByVal PageIndex As Int32 = Nothing, Optional ByRef RecordCount As Int32 = Nothing) As Byte()


    <OperationContract()> _
   Function CancelInvoiceStatus(ByVal ID As Integer) As Object

    <OperationContract()> _
    Function TransferSupplierInvoice(ByVal TransferList As Entities.DocumentTransfer) As String


    ''' <summary>
    ''' Recalculate a charge
    ''' </summary>
    <OperationContract()> _
    Function CalculateMAWBCharge(ByRef MAWBCharges As List(Of MAWBCharge), Optional ByVal RateSheetID As String = "") As Boolean

    ''' <summary>
    ''' Takes a single ChargeID and returns only a Boolean, so no recalculated record comes back.
    ''' The optional arguments default to empty strings.
    ''' </summary>
    <OperationContract()> _
    Function CalculateMAWBChargeAndSubmit(ByVal ChargeID As Integer, Optional ByVal RateSheetID As String = "", Optional ByVal ModifiedBy As String = "") As Boolean

    ''' <summary>
    ''' MAWBCharge is ByRef, so the updated record returns in the reply. RateSheetID is a String
    ''' here, where the HAWB contract uses an Integer.
    ''' </summary>
    <OperationContract()> _
    Function IdentifyMAWBChargeAccount(ByRef MAWBCharge As MAWBCharge, Optional ByVal RateSheetID As String = "") As Boolean

End Interface
