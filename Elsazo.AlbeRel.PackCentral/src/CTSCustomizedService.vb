''' <summary>
''' Holds one service entry as plain auto-implemented properties with no behaviour; the combination
''' rules are kept as raw strings, so their format is left to the code that fills and reads them.
''' </summary>
Public Class CTSCustomizedService
    Public Property Prod_GroupCode As String
    Public Property Prod_ServiceCode As String
    Public Property Prod_ServiceName As String
    Public Property Prod_CanBeCombinedWith As String
    Public Property Prod_CannotbeCombinedWSrv As String
    Public Property Prod_CannotbeCombinedWProd As String
    Public Property Prod_CustomerView As Boolean
    Public Property Prod_TS As Date
    Public Property ServiceOrder As Integer
    Public Property Entity As String
End Class
