''' <summary>
''' Holds one supplier invoice header with its estimated and actual totals, tax, currency and
''' exchange rate, and stores values without computing any. NoOfCharges is kept separately from
''' MAWBCharges, and nothing keeps the two in step.
''' </summary>
Public Class MAWBInvoice
    Public Property ID As Integer
    Public Property SupplierID As Integer
    Public Property SupplierInvoiceDate As DateTime
    Public Property SupplierInvoiceNumber As String
    Public Property EstWeight As Decimal
    ''' <summary>
    ''' Totals are Single while EstWeight and ActWeight are Decimal.
    ''' </summary>
    Public Property TotalEstimateAmount As Single
    Public Property TotalActualAmount As Single
    Public Property Currency As String
    Public Property ExchangeRate As Single
    Public Property AccDate As DateTime
    Public Property CreatedBy As String
    Public Property TS As DateTime
    Public Property Reference As String
    Public Property Entity As String
    Public Property ActWeight As Decimal
    Public Property Totaltax As Single
    Public Property Status As Short
    Public Property TransferDate As Nullable(Of DateTime)

    ' Only for Display
    Public Property NoOfCharges As Integer

    'Only for Edit Mode
    Public Property MAWBCharges As List(Of MAWBCharge)
End Class
