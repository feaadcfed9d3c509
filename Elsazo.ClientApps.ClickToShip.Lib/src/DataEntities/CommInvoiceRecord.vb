' Holds one row of the CommInvoices table. ColumnInfo ties each property to a column string; for
' example, Number is tied to Invoice_No.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<TableInfo("CommInvoices", "ID", True)>
Public Class CommInvoiceRecord
    <ColumnInfo("ID")>
    Public Property ID As Integer
    <ColumnInfo("Invoice_No")>
    Public Property Number As String
    <ColumnInfo("Waybill_ID")>
    Public Property WaybillID As Integer
    <ColumnInfo("Export_Reason")>
    Public Property ExportReason As String
    <ColumnInfo("Invoice_Currency")>
    Public Property Currency As String
    ''' <summary>
    ''' Date is bracketed because it is a Visual Basic keyword.
    ''' </summary>
    <ColumnInfo("Invoice_Date")>
    Public Property [Date] As DateTime
    <ColumnInfo("VAT_EIN_TAX_ID")>
    Public Property TaxID As String
End Class
End Namespace
