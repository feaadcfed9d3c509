' Declares the WCF service contract for documents: searches and Excel export, issuing documents
' from HAWB charge IDs, miscellaneous documents, service codes, customer and entity document
' settings, tax rates, document details, transfer marking, user documents, and failure listing
' with retry. Two session flows run in steps: CreateDocumentSession or CreateReconciliationSession
' returns a Guid, and the matching one-way Prepare operation takes that Guid with the charge IDs.
' Because the Prepare calls are one-way, the caller gets no reply or fault from them. For document
' sessions, GetDocumentSession and GetDocumentSessionDetails read back by the same Guid.
' Overloaded method names get distinct WCF operation names through the Name setting.
Imports System.ServiceModel
Imports Elsazo.Core
<ServiceContract()>
Public Interface IDocumentService

    ''' <summary>
    ''' Returns the Excel content as a Byte array; SelectedFields lists the columns to include.
    ''' </summary>
    <OperationContract()>
    Function ExportDocumentToExcel(ByVal SearchInput As SearchOptions, ByVal SelectedFields As List(Of String)) As Byte()

    ''' <summary>
    ''' The Guid here is the one returned by CreateDocumentSession.
    ''' </summary>
    <OperationContract()>
    Function GetDocumentSession(SessionGuid As Guid) As DocumentSession

    <OperationContract()>
    Function GetDocumentSessionDetails(SessionGuid As Guid) As List(Of DocumentSessionDetailsDto)

    ''' <summary>
    ''' KeyValue is typed Object, so WCF can serialize only values whose runtime types its
    ''' serializer knows, such as primitives.
    ''' </summary>
    <OperationContract()>
    Function GetOneDocumentRecordByKey(ByVal KeyName As String, ByVal KeyValue As Object) As Document

    <OperationContract()>
    Function SearchDocuments(ByVal SearchInput As SearchOptions,
                             Optional ByVal PageSize As Integer = 0,
                             Optional ByVal PageIndex As Integer = 0,
                             Optional ByRef RecordCount As Integer = 0) As List(Of Document)

    ''' <summary>
    ''' Resolves an integer report ID from entity, account and document type, with ReportIDSource
    ''' choosing where the ID is taken from.
    ''' </summary>
    <OperationContract()>
    Function GetDocumentReportID(ByVal EntityCode As String,
                                 ByVal AccountID As Integer,
                                 ByVal DocumentType As String,
                                 ByVal Source As ReportIDSource) As Integer

    ''' <summary>
    ''' Obsolete with no message, so callers get only a plain compiler warning.
    ''' </summary>
    <Obsolete()>
    <OperationContract()>
    Sub MarkTransferedInvoices(ByVal InvoicesIDs As String)

    ''' <summary>
    ''' Obsolete overload; the overload below adds a company and needs its own Name, because WCF
    ''' requires operation names to be unique and both methods share one.
    ''' </summary>
    <Obsolete()>
    <OperationContract()>
    Function MarkDocumentAsTransfered(ByVal InvoicesIDs As String) As Core.CallResponse
    <OperationContract(Name:="MarkDocumentAsTransferedByCompany")>
    Function MarkDocumentAsTransfered(InvoicesIDs As String, Company As Integer) As Task(Of Core.CallResponse)


    ''' <summary>
    ''' Builds a document from a list of HAWB charge IDs, with up to three extra named charges given
    ''' as name and value pairs. VB fills the optional defaults only for callers compiled against
    ''' this interface; they are not part of the WCF message. ExchangeRate alone defaults to -1,
    ''' while the other numeric options default to 0.
    ''' </summary>
    <OperationContract()>
    Function IssueDocument(ByVal HAWBChargeIDs As List(Of Integer),
                           ByVal DocumentDate As Date,
                           ByVal Tax As Decimal,
                           ByVal UserID As String,
                           Optional ByVal Final As Boolean = False,
                           Optional ByVal Reference1 As String = "",
                           Optional ByVal Reference2 As String = "",
                           Optional ByVal Reference3 As String = "",
                           Optional ByVal Charge1Name As String = "",
                           Optional ByVal Charge1Value As Double = 0,
                           Optional ByVal Charge2Name As String = "",
                           Optional ByVal Charge2Value As Double = 0,
                           Optional ByVal Charge3Name As String = "",
                           Optional ByVal Charge3Value As Double = 0,
                           Optional ByVal ConsolidateDocuments As Boolean = False,
                           Optional ByVal ExchangeRate As Double = -1) As Document

    ''' <summary>
    ''' Returns the service-code rows of one document, narrowed by an integer Category.
    ''' </summary>
    <Obsolete("please use search Document Details dto ")>
    <OperationContract()>
    Function GetDocumentDetailServiceCodeRecordsByDocID(ByVal ID As Integer, ByVal Category As Integer) As List(Of DocumentDetailServiceCode)

    ''' <summary>
    ''' Entity is optional and defaults to an empty string, while ProductGroup and DocTypeID are
    ''' required.
    ''' </summary>
    <OperationContract()>
    Function GetDocumentServiceCodes(ByVal ProductGroup As String,
                                     ByVal DocTypeID As Integer,
                                     Optional ByVal Entity As String = "") As List(Of DocumentServiceCode)

    <OperationContract()>
    Function SearchDocumentServiceCodes(ByVal SearchInput As SearchOptions,
                                        Optional ByVal PageSize As Integer = 0,
                                        Optional ByVal PageIndex As Integer = 0,
                                        Optional ByRef RecordCount As Integer = 0) As List(Of DocumentServiceCode)

    ''' <summary>
    ''' This overload takes an existing DocumentID; the one named
    ''' CreateMiscellaneousDocumentWithDetails drops it and adds a list of DocumentDetail rows
    ''' instead.
    ''' </summary>
    <OperationContract()>
    Function CreateMiscellaneousDocument(ByVal AccountID As Integer,
                                         ByVal UserID As String, ByVal DocumentID As Integer, ByVal DocumentType As Integer,
                                         ByVal Amount As Decimal, ByVal Taxable As Boolean, ByVal AffectedEntity As String,
                                         ByVal Comment As String, ByVal DocumentDate As Date, ByVal RelatedDocumentID As Integer,
                                         ByVal RelatedChargeID As Integer, ByVal Final As Boolean, ByVal ProductGroup As String,
                                         ByVal CancelRelatedDocument As Boolean, ByVal CreateMisInvoice As Boolean, ByVal DocumentCurrency As String,
                                         ByVal Reference1 As String) As Document

    <OperationContract(Name:="CreateMiscellaneousDocumentWithDetails")>
    Function CreateMiscellaneousDocument(ByVal AccountID As Integer,
                                         ByVal UserID As String,
                                         ByVal DocumentType As Integer,
                                         ByVal Amount As Decimal, ByVal Taxable As Boolean, ByVal AffectedEntity As String,
                                         ByVal Comment As String, ByVal DocumentDate As Date, ByVal RelatedDocumentID As Integer,
                                         ByVal RelatedChargeID As Integer, ByVal Final As Boolean, ByVal ProductGroup As String,
                                         ByVal CancelRelatedDocument As Boolean, ByVal CreateMisInvoice As Boolean, ByVal DocumentCurrency As String,
                                         ByVal Reference1 As String,
                                         DocumentDetails As List(Of DocumentDetail)) As Document

    ''' <summary>
    ''' Customer-level and entity-level document settings are searched by separate operations with
    ''' the same paging pattern.
    ''' </summary>
    <OperationContract()>
    Function SearchCustomerDocumentSettings(ByVal SearchInput As SearchOptions,
                                            Optional ByVal PageSize As Integer = 0,
                                            Optional ByVal PageIndex As Integer = 0,
                                            Optional ByRef RecordCount As Integer = 0) As List(Of CustomerDocumentSetting)

    <OperationContract()>
    Function SearchEntityDocumentSettings(ByVal SearchInput As SearchOptions,
                                          Optional ByVal PageSize As Integer = 0,
                                          Optional ByVal PageIndex As Integer = 0,
                                          Optional ByRef RecordCount As Integer = 0) As List(Of EntityDocumentSetting)

    <OperationContract()>
    Function RemoveDocumentDetail(ByVal DocumentDetailID As Integer) As Boolean

    ''' <summary>
    ''' Returns the rate as a Single; AccountID is a String here although other operations use
    ''' Integer, ProductGroup defaults to "EXP", and the other optional filters default to empty
    ''' strings or 0.
    ''' </summary>
    <OperationContract()>
    Function GetTaxRate(ByVal AccountID As String, ByVal Entity As String, Optional ByVal CountryCode As String = "",
                        Optional ByVal ChargeCode As String = "", Optional ByVal DocumentType As Integer = 0,
                        Optional ByVal ProductGroup As String = "EXP", Optional ByVal ProductType As String = "",
                        Optional ByVal OrgCountryCode As String = "") As Single


    ''' <summary>
    ''' Returns a DocumentDetail, so the caller gets the record as the service holds it after
    ''' saving.
    ''' </summary>
    <OperationContract()>
    Function SaveDocumentDetail(ByVal DocDetail As DocumentDetail) As DocumentDetail

    ''' <summary>
    ''' Takes an old and a new document ID and reports the outcome as a Boolean.
    ''' </summary>
    <OperationContract()>
    Function UpdateDocumentDetailsDocument(ByVal OldDocID As Integer, ByVal NewDocID As Integer) As Boolean

    ''' <summary>
    ''' First step of a document session: returns the Guid that PrepareDocumentSession,
    ''' GetDocumentSession and GetDocumentSessionDetails all take.
    ''' </summary>
    <OperationContract()>
    Function CreateDocumentSession(ByVal UserID As String, ChargeCount As Integer, ByVal ToDate As Date, ByVal Entity As String) As System.Guid

    ''' <summary>
    ''' One-way, so the call returns once the message is sent, and errors in processing ChargeIds
    ''' are not reported to the caller.
    ''' </summary>
    <OperationContract(IsOneWay:=True)>
    Sub PrepareDocumentSession(guid As Guid, ByVal ChargeIds As List(Of Integer))
    ''' <summary>
    ''' Same two-step pattern as the document session, with its own one-way
    ''' PrepareReconciliationSession.
    ''' </summary>
    <OperationContract()>
    Function CreateReconciliationSession(ByVal UserID As String, ByVal ChargeCount As Integer, ByVal ToDate As Date, ByVal AffectedEntity As String) As Guid
    <OperationContract(IsOneWay:=True)>
    Sub PrepareReconciliationSession(guid As Guid, ByVal ChargeIds As List(Of Integer))

    ''' <summary>
    ''' Takes a Core.SearchQuery, with optional ordering that defaults to Nothing, and returns
    ''' DocumentDetailDto rows while keeping the ByRef RecordCount pattern.
    ''' </summary>
    <OperationContract()>
    Function SearchDocumentDetailsDto(ByVal SearchInput As Core.SearchQuery,
                             Optional OrderByOptions As IEnumerable(Of OrderByOptions) = Nothing,
                             Optional ByVal PageSize As Integer = 0,
                             Optional ByVal PageIndex As Integer = 0,
                             Optional ByRef RecordCount As Integer = 0) As IEnumerable(Of DocumentDetailDto)

    <OperationContract()>
    Function SearchUsersDocuments(ByVal SearchInput As SearchOptions,
                            Optional ByVal PageSize As Integer = 0,
                            Optional ByVal PageIndex As Integer = 0,
                            Optional ByRef RecordCount As Integer = 0) As List(Of Entities.UserDocument)

    ''' <summary>
    ''' DocTypeID is a String here, though GetDocumentServiceCodes takes it as an Integer.
    ''' </summary>
    <OperationContract()>
    Function GetDocumentTypeById(ByVal DocTypeID As String) As DocumentType

    <OperationContract()>
    Sub DeleteUserDocument(ByVal DocID As String)

    ''' <summary>
    ''' Task-based search that returns its rows and an Integer in one tuple instead of a ByRef
    ''' count.
    ''' </summary>
    <OperationContract()>
    Function SearchDocumentsFailures(ByVal SearchQuery As SearchQuery, ByVal OrderBy As IEnumerable(Of OrderByOptions),
                                       Optional ByVal PageSize As Integer = 0,
                                       Optional ByVal PageIndex As Integer = 0) As Task(Of Tuple(Of IEnumerable(Of DocumentFailureDto), Integer))

    ''' <summary>
    ''' Takes a DocumentFailureDto of the kind SearchDocumentsFailures returns and answers
    ''' asynchronously with a CallResponse.
    ''' </summary>
    <OperationContract()>
    Function RetryDocumentsFailure(ByVal DocumentFailureDto As DocumentFailureDto) As Task(Of CallResponse)

End Interface
