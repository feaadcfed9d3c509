Namespace PresentationEntities
''' <summary>
''' One line of frmStock: the waybills left in a shared or an account's stock range.
''' </summary>
Public Class StockRange

    Public Property AccountNumber As String

    Public Property Count As Integer

    Public Property ProductGroup As String

    Public Property Type As String

End Class
End Namespace
