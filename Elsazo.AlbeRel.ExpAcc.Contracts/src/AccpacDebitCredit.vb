' Holds one debit or credit document as plain settable properties with no logic of its own. It
' groups customer, currency, station and date fields, and its InvoiceID has the same name and type
' as the one on AccpacDebitCreditDetail.
Imports System.ServiceModel


Public Class AccpacDebitCredit
    Public Property InvoiceID As Integer
    Public Property DocumentID As Integer
    Public Property StationCode As String
    Public Property TeamBranchCode As String
    Public Property TransactionType As String
    Public Property DocumentType As String
    Public Property CustomerNumber As String
    Public Property CustomerType As String
    Public Property CustomerAccountType As String
    Public Property DocumentNumber As String
    Public Property DocumentDescription As String
    Public Property PO As String
    Public Property OrderNumber As String
    Public Property CurrencyCode As String
    Public Property DocumentDate As Date
    ''' <summary>
    ''' Single keeps only about seven significant digits, so a rate such as 1.23456789 is stored
    ''' rounded.
    ''' </summary>
    Public Property ExchangeRate As Single
    Public Property CustomerTaxable As Boolean
    Public Property OriginStationType As Boolean
    Public Property TS As Date
    Public Property SegCode As String
    Public Property BusinessType As String
    ''' <summary>
    ''' Unlike DocumentDate and TS, this date is nullable, so a document can carry no accounting
    ''' period at all.
    ''' </summary>
    Public Property AccountingPeriod As Date?
End Class
