''' <summary>
''' Carries one document type's settings as plain auto-properties with no behavior. ChargeType and
''' Ajustment are nullable and start as Nothing. The other Boolean flags start as False and the
''' integers as zero until set.
''' </summary>
Public Class DocumentType
#Region "properties"
    Public Property ID As Int32
    Public Property TransactionType As String
    Public Property Type As String
    Public Property ChargeType As Char?
    Public Property DocumentSuffix As String
    Public Property DocumentFormat As String
    Public Property Ajustment As Boolean?
    Public Property Adjustment As Boolean
    Public Property IsCustomerDocument As Boolean
    Public Property AdjustmentDocumentType As Int32
    Public Property TargetAccountType As String
    Public Property SendEInvoice As Boolean

#End Region
End Class
