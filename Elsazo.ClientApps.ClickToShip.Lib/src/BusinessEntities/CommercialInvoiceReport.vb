' Holds the values for one commercial invoice printout: invoice header fields, the fields of a
' single item line, and shipper and receiver contact details. Each property is a plain
' auto-implemented value with no validation or defaults. Strings therefore start as Nothing and
' numbers as zero until a caller fills them in.
Namespace BusinessEntities
Public Class CommercialInvoiceReport

    Public Property InvoiceNo As String
    Public Property WaybillNo As String
    Public Property ExportReason As String
    Public Property InvoiceCurrency As String
    Public Property InvoiceDate As Date


    Public Property ItemDescription As String
    Public Property ItemQuantity As Integer
    Public Property ItemUnitType As String
    Public Property ItemUnitPrice As Double
    Public Property ItemManCountry As String
    Public Property ItemReference As String
    Public Property ItemHsCode As String


    Public Property ShipperName As String
    Public Property ShipperCompany As String
    Public Property ShipperAddress As String
    Public Property ShipperCity As String
    Public Property ShipperZipCode As String
    Public Property ShipperPhone As String
    Public Property ShipperFax As String
    Public Property ShipperCountry As String


    Public Property ReceiverName As String
    Public Property ReceiverCompany As String
    Public Property ReceiverAddress As String
    Public Property ReceiverCity As String
    Public Property ReceiverCountry As String
    Public Property ReceiverZipCode As String
    Public Property ReceiverPhone1 As String
    Public Property ReceiverPhone2 As String
    Public Property ReceiverFax As String
    ''' <summary>
    ''' ReceiverCountryName is stored apart from ReceiverCountry, and nothing here keeps the two in
    ''' step.
    ''' </summary>
    Public Property ReceiverCountryName As String
    Public Property Vat_EIN_TAX_ID As String


End Class
End Namespace
