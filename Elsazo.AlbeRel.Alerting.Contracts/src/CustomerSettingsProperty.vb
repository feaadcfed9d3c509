''' <summary>
''' Carries one customer setting row: a property code for a customer and a product group and types,
''' five string values and an active flag, with no logic.
''' </summary>
Public Class CustomerSettingsProperty
    Public Property Id As Integer
    Public Property CustomerId As Integer
    Public Property ProductGroup As String
    Public Property ProductTypes As String
    Public Property PropertyCode As String
    Public Property Value As String
    Public Property Value1 As String
    Public Property Value2 As String
    Public Property Value3 As String
    Public Property Value4 As String
    Public Property Active As Boolean
End Class
