''' <summary>
''' Plain property bag whose fields are all strings except id. CustomerTaxable and
''' OriginStationType, which are Boolean on AccpacDebitCredit, are held here as text, so they need
''' converting before any comparison.
''' </summary>
Public Class AccPacGLMapping
    Public Property id As Integer
    Public Property StationCode As String
    Public Property BaseCurrency As String
    Public Property ServiceCode As String
    Public Property TransactionType As String
    Public Property BusinessType As String
    Public Property CustomerAccountType As String
    Public Property GL As String
    Public Property CustomerType As String
    Public Property CustomerTaxable As String
    Public Property Comments As String
    Public Property SegCode As String
    Public Property TeamBranchCode As String
    Public Property OriginStationType As String
    Public Property OrderNumber As String
End Class
