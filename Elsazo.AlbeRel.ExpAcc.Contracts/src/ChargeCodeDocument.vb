''' <summary>
''' Carries a charge code, product group and 16-bit document type.
''' </summary>
Public Class ChargeCodeDocument
    Property ChargeCode() As String
    Property ProductGroup() As String
    Property DocumentType() As System.Int16
End Class
