''' <summary>
''' Holds a product type as text alongside Id and RSDestID.
''' </summary>
Public Class RateSheetProductType
    Public Property Id As Integer
    Public Property RSDestID As Integer
    Public Property ProductType As String
End Class
