' Holds one line of the CommInvoiceItems table. Each ColumnInfo string gives the name a property
' is tied to, such as Invoice_ID for InvoiceID.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<TableInfo("CommInvoiceItems", "ID", True)>
Public Class CommInvoiceItemRecord
    <ColumnInfo("ID")>
    Public Property ID As Integer
    <ColumnInfo("Invoice_ID")>
    Public Property InvoiceID As Integer
    <ColumnInfo("Description")>
    Public Property Description As String
    ''' <summary>
    ''' Quantity and UnitPrice are Single, so fractional values are kept, but only to about seven
    ''' significant digits.
    ''' </summary>
    <ColumnInfo("Quantity")>
    Public Property Quantity As Single
    <ColumnInfo("Unit_Type")>
    Public Property UnitType As String
    <ColumnInfo("Unit_Price")>
    Public Property UnitPrice As Single
    <ColumnInfo("Manuf_Country")>
    Public Property ManufacturingCountry As String
    <ColumnInfo("HsCode")>
    Public Property HsCode As String
    <ColumnInfo("Reference")>
    Public Property Reference As String
End Class
End Namespace
