''' <summary>
''' Settings for one company code: Boolean switches for document numbering, pushing billing and
''' final documents and e-invoices, and tax calculation, plus default and allowed-type strings.
''' </summary>
Public Class EASCompanySetting
    Property Id() As Integer
    Property CompanyCode() As String
    Property GenerateDocumentNumber() As Boolean
    Property DefaultPendingDocumentNumber() As String
    Property PushBillingDocument() As Boolean
    Property PushFinalDocument() As Boolean
    Property PushEInvoices() As Boolean
    Property CalculateTax() As Boolean
    Property AllowedDocTypes() As String
    Property PopulateAccpac() As Boolean
End Class
