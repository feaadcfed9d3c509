Namespace Entities
''' <summary>
''' The supplier invoices that IMAWBChargeService.TransferSupplierInvoice transfers. No caller reads a member of it yet.
''' </summary>
Public Class DocumentTransfer
End Class
End Namespace
