''' <summary>
''' Holds one entity's settings for one document type: numbering counters, tax fields and several
''' Boolean switches, all as plain auto-properties. LastDocumentNumber is an Int32, while
''' LastIssuedDocumentNumber is a String, and nothing here keeps the two in step. DocumentReportID,
''' ElecDocumentReportID and LastUsed are nullable.
''' </summary>
Public Class EntityDocumentSetting
#Region "properties"
    Public Property ID As Int32
    Public Property Entity As String
    Public Property DocumentType As Int32
    Public Property LastDocumentNumber As Int32
    Public Property LastIssuedDocumentNumber As String
    Public Property Taxable As Boolean
    Public Property TaxProfileID As Int32
    Public Property GroupChargesForCashAccounts As Boolean
    Public Property TransferCashToSeparateDocuments As Boolean
    Public Property TransferALLToSeparateDocuments As Boolean
    Public Property DocumentReportID As Int32?
    Public Property LastUsed As Date?
    Public Property TS As Date
    Public Property ElecDocumentReportID As Int32?
    Public Property AccountIDs As String
    Public Property Suffix As String
    Public Property DirectPrint As Boolean

#End Region
End Class
