' Defines the data shapes for an accounting document. A Document header carries account, team,
' currency, charge, amount and audit fields, plus a list of DocumentDetail lines.
' DocumentDetailServiceCode repeats a detail line's five fields and adds service-code fields. Only
' DocumentDetailServiceCode carries DataContract and DataMember attributes, so it is the one type
' whose serialized shape is declared explicitly.
Imports System.ServiceModel
Imports System.Runtime.Serialization

Public Class Document
    Public Property ID As Integer
    Public Property DocumentNumber As String
    Public Property DocumentType As Integer
    Public Property Status As Integer
    Public Property Entity As String

    Public Property AccountID As Integer
    Public Property AccountNumber As String
    Public Property AccountName As String
    Public Property AccountAddressLine1 As String
    Public Property AccountAddressLine2 As String
    Public Property AccountAddressLine3 As String
    Public Property AccountCity As String
    Public Property AccountPostCode As String
    Public Property AccountState As String
    Public Property AccountCountry As String
    Public Property AccountTelNo1 As String
    Public Property AccountTelNo2 As String
    Public Property AccountTelNo3 As String
    Public Property AccountFaxNo As String
    Public Property AccountContractPerson As String
    Public Property AffectedEntity As String

    Public Property TeamID As Integer
    Public Property TeamCode As String
    Public Property Currency As String
    ''' <summary>
    ''' The exchange rate and every amount on the header are Single, while detail Amount is Decimal.
    ''' Moving values between a Document and its details needs a conversion under Option Strict, and
    ''' Single keeps only about seven significant digits.
    ''' </summary>
    Public Property ExchangeRate As Single
    ''' <summary>
    ''' ToDate, DocumentDate and TS are not nullable, so an unset value reads as Date.MinValue
    ''' rather than Nothing, unlike the Date? fields.
    ''' </summary>
    Public Property ToDate As Date
    Public Property [Comment] As String
    Public Property DocumentDate As Date
    Public Property IssuedDate As Date?
    Public Property ReceiptNo As String
    Public Property Reference1 As String
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Charge1Name As String
    Public Property Charge1Value As Single
    Public Property Charge2Name As String
    Public Property Charge2Value As Single
    Public Property Charge3Name As String
    Public Property Charge3Value As Single
    Public Property CollectorID As String
    Public Property RelatedDocumentID As Integer
    Public Property RelatedChargeID As Integer
    Public Property NoOfCharges As Integer
    Public Property TotalAmount As Single
    Public Property Amount As Single
    Public Property OtherAmount1 As Single
    Public Property OtherAmount2 As Single
    Public Property OtherAmount3 As Single
    Public Property OtherAmount4 As Single
    Public Property OtherAmount5 As Single
    ''' <summary>
    ''' TaxRate can be Nothing, but Tax defaults to 0, so a zero Tax alone does not show whether a
    ''' rate was set.
    ''' </summary>
    Public Property TaxRate As Single?
    Public Property Tax As Single
    Public Property DocumentDiscount As Single
    Public Property TotalDiscount As Single
    Public Property TransferDate As Date?
    Public Property ModifiedDate As Date?
    Public Property ModifiedBy As String
    Public Property IssuedBy As String
    Public Property CreatedBy As String
    Public Property TS As Date
    Public Property ProductGroup As String
    Public Property LastPrintedDate As Date?
    Public Property LastPrintedBy As String
    Public Property SentDate As Date?
    Public Property DueDate As Date?
    Public Property AccountingPeriod As Date?
    ''' <summary>
    ''' The class never creates this list, so it is Nothing on a new Document until a caller assigns
    ''' one.
    ''' </summary>
    Public Property DocumentDetails As List(Of DocumentDetail)

End Class

''' <summary>
''' DataContractSerializer writes only members marked DataMember, so a property added here needs the
''' attribute to be sent.
''' </summary>
<DataContract()> _
Public Class DocumentDetailServiceCode
    <DataMember()> Public Property ID As Integer
    <DataMember()> Public Property DocumentID As Integer
    <DataMember()> Public Property ServiceCodeID As Integer
    <DataMember()> Public Property Description As String
    <DataMember()> Public Property Amount As Decimal

    <DataMember()> Public Property Entity As String
    <DataMember()> Public Property ProductGroup As String
    <DataMember()> Public Property ServiceCode As String
    <DataMember()> Public Property ServiceDescription As String
    <DataMember()> Public Property Category As Short
    <DataMember()> Public Property Sign As Short
    <DataMember()> Public Property DocTypeID As Integer

End Class

''' <summary>
''' Holds the same five fields as DocumentDetailServiceCode's first five, without serialization
''' attributes.
''' </summary>
Public Class DocumentDetail
    Public Property ID As Integer
    Public Property DocumentID As Integer
    Public Property ServiceCodeID As Integer
    Public Property Description As String
    Public Property Amount As Decimal
End Class
