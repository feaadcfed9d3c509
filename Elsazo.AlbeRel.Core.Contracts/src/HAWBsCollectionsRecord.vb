''' <summary>
''' Holds one collection entry as a flat set of read-write auto-properties with no validation,
''' defaults or behaviour, so any rule about which values go together is kept by the code that fills
''' and reads it. Integer, Decimal and DateTime properties can never be Nothing and start at zero or
''' DateTime.MinValue, while Nullable ones start as Nothing and can show that a value was never set.
''' </summary>
Public Class HAWBsCollectionsRecord
    Public Property ID As Integer
    Public Property HAWBID As Integer
    Public Property CollectionType As String
    Public Property AWB As String
    ''' <summary>
    ''' Amount is kept apart from CollectedAmount, and each has its own currency property, so code
    ''' comparing the two must not assume they share a currency.
    ''' </summary>
    Public Property Amount As Decimal
    Public Property Currency As String
    Public Property Origin As String
    Public Property Destination As String
    Public Property ShipperName As String
    Public Property ShipperNumber As String
    Public Property ConsigneeName As String
    Public Property ConsigneeNumber As String
    ''' <summary>
    ''' PickupDate is not nullable, so an unassigned value reads as DateTime.MinValue, and a null
    ''' check cannot tell whether it was set.
    ''' </summary>
    Public Property PickupDate As DateTime
    Public Property ProductGroup As String
    Public Property ProductType As String
    Public Property Remarks As String
    ''' <summary>
    ''' Status is a bare Short with no allowed values defined here, so any 16-bit value is accepted.
    ''' </summary>
    Public Property Status As Short
    Public Property CollectionMode As String
    Public Property CollectionBankName As String
    Public Property CollectionReceiptNumber As String
    ''' <summary>
    ''' Nothing here means no collection receipt date has been recorded.
    ''' </summary>
    Public Property CollectionReceiptDate As Nullable(Of DateTime)
    Public Property CollectedAmount As Decimal
    Public Property CollectedAmountCurrency As String
    ''' <summary>
    ''' The repayment properties match the collection mode, bank, receipt number and receipt date
    ''' properties above, and nothing links the two groups.
    ''' </summary>
    Public Property RepaidMode As String
    Public Property RepaidBankName As String
    Public Property RepaidReceiptNumber As String
    Public Property RepaidReceiptDate As Nullable(Of DateTime)
    Public Property Reference1 As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Nullable(Of DateTime)
    Public Property CreatedBy As String
    Public Property TS As DateTime
    Public Property OFDCourierID As Integer
    Public Property OFDCourierName As String
    Public Property OFDActionDate As Nullable(Of DateTime)
    Public Property AccountID As Nullable(Of Integer)
    Public Property Team As String
    Public Property DocumentID As Integer
    Public Property TaxRate As Decimal
    Public Property PaymentInstruction As String
    Public Property CollectionChequeNo As String
    Public Property Reference As String
    Public Property InvoiceStatus As Short
    Public Property SourceID As Nullable(Of Byte)
    Public Property AccountNumber As String
    Public Property AccountEntity As String
    Public Property DocumentNumber As String
    Public Property LastUpdatePINumber As String
    Public Property PaymentMethod As Nullable(Of Integer)
    ''' <summary>
    ''' ExchangeRate is nullable, so Nothing differs from a zero rate, and a caller must handle
    ''' Nothing before using the rate.
    ''' </summary>
    Public Property ExchangeRate As Nullable(Of Decimal)
    Public Property PaymentReceiptDate As Nullable(Of DateTime)
    Public Property Taxable As Nullable(Of Boolean)
    Public Property Reference2 As String
    Public Property Reference3 As String
    Public Property Reference4 As String
    Public Property Reference5 As String
    Public Property PCS As Nullable(Of Short)
    Public Property Weight As Nullable(Of Decimal)
    Public Property Unit As String
    Public Property ChargingWeight As Nullable(Of Decimal)
    Public Property CMT As String
    Public Property PaymentType As String
    Public Property ForeignHAWBNumber As String
    Public Property ElectronicReceiptNumber As String
    Public Property SentToBankDate As Nullable(Of DateTime)
    Public Property AccountName As String
    Public Property CollectionReference As String
    ''' <summary>
    ''' As a nullable Boolean this has three states, with Nothing standing apart from False.
    ''' </summary>
    Public Property isCleared As Nullable(Of Boolean)
    Public Property CollectionDate As Nullable(Of DateTime)
    Public Property RefundToCustomerReason As String
    Public Property RefundToCustomerDate As Nullable(Of DateTime)
    Public Property MobileNumber As String
    Public Property EmailAddress As String
    Public Property SentToMobile As Nullable(Of Boolean)
    Public Property SentToEmail As Nullable(Of Boolean)
    Public Property RefundToShipperDate As Nullable(Of DateTime)
    Public Property RefundToShipperReason As String
    ''' <summary>
    ''' The discrepancy type, amount and description are independent properties, and nothing here
    ''' makes them be set together.
    ''' </summary>
    Public Property DiscrepancyType As Nullable(Of Integer)
    Public Property DiscrepancyAmount As Nullable(Of Decimal)
    Public Property DiscrepancyDesciption As String

End Class
