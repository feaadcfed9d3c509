''' <summary>
''' Holds a shipment's HAWB number together with a user ID as a result record.
''' </summary>
Public Class GetOrginalShipmentResult
    Public Property HAWBNumber As String
    Public Property UserID As String
End Class

Public Class SFAccount
    Public AccountNo As String
    Public ID As Integer
    Public EntityCode As String
    Public Blocked As Boolean
    Public BlockReason As String
    ''' <summary>
    ''' Lists the account's products with their payment types, and stays Nothing until a list is
    ''' assigned.
    ''' </summary>
    Public AccountProducts As List(Of AccountProduct)

End Class

Public Class AccountProduct
    Public PaymentType As String

    Public Product As String
    Public ModifiedDateField As String
End Class
