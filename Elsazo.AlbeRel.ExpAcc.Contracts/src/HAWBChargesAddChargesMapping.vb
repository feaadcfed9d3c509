''' <summary>
''' Data holder relating an additional charge code to a charge code for one Entity.
''' </summary>
Public Class HAWBChargesAddChargesMapping
    Public Property ID As Integer
    Public Property AddChrgCode As String
    Public Property ChargeCode As String
    Public Property Entity As String
End Class
