' Names the six GST fields, from shipper tax ID to tax amount.
Namespace Enums
    Public Enum GstFieldEnum
        ShipperTaxID = 1
        ConsigneeTaxID = 2
        InvoiceNumber = 3
        InvoiceDate = 4
        TaxPaid = 5
        TaxAmount = 6
    End Enum
End Namespace
