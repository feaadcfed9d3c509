''' <summary>
''' Summarises one supplier invoice as plain properties. TransferDate is the only nullable field, so
''' Nothing can mark it unset. ActWeight is Decimal, whereas TotalActualAmount is Single.
''' </summary>
Public Class MAWBInvoiceDetailsDto
    Public Property ID As Integer
    Public Property SupplierID As Integer
    Public Property Entity As String
    Public Property SupplierInvoiceNumber As String
    Public Property SupplierAccountName As String
    Public Property ActWeight As Decimal
    Public Property TotalActualAmount As Single
    Public Property AccDate As Date
    Public Property SupplierInvoiceDate As Date
    Public Property TransferDate As Date?
    Public Property Status As Integer
    Public Property NoOfCharges As Integer
    Public Property Currency As String
End Class
