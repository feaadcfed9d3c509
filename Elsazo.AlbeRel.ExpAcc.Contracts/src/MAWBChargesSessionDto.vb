''' <summary>
''' Groups a session's invoice-level fields under one GUID: totals, tax, rates, dates and supplier
''' details, with the charge rows in MAWBChargesDto. Amounts, tax and rates are Single, while
''' Difference and both weights are Decimal. Difference is not derived from the totals here. The
''' list stays Nothing until a caller assigns it.
''' </summary>
Public Class MAWBChargesSessionDto
    Public Property GUID As Guid
    Public Property Entity As String
    Public Property Currency As String
    Public Property ChargingEntity As String
    Public Property SupplierAccountNo As Integer
    Public Property SupplierName As String
    Public Property SupplierInvoiceNumber As String
    Public Property InvoiceDate As Date
    Public Property AccountingPeriod As Date
    Public Property Reference As String
    Public Property TotalActualAmount As Single
    Public Property TotalEstimatedAmount As Single
    Public Property Difference As Decimal
    Public Property TotalTax As Single
    Public Property TotalInvoiceAmount As Single
    Public Property TotalActualWeight As Decimal
    Public Property TotalEstimatedWeight As Decimal
    Public Property TaxRate As Single
    Public Property ExchangeRate As Single
    Public Property AccDate As Date
    Public Property UserID As String
    Public Property FLT1ETD As Date
    Public Property MAWBChargesDto As List(Of MAWBChargesDto)
End Class
