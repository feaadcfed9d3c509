''' <summary>
''' Holds one coded property for a customer, scoped by product group and product types, with up to
''' five string value slots, an Active flag and audit fields; ModifiedDate stays empty until a
''' modification is recorded.
''' </summary>
Public Class CustomerProperty
    Public Property Id As Integer
    Public Property CustomerID As Integer
    Public Property ProductGroup As String
    Public Property ProductTypes As String
    Public Property PropertyCode As String
    Public Property Value As String
    Public Property Value1 As String
    Public Property Value2 As String
    Public Property Value3 As String
    Public Property Value4 As String
    Public Property CreatedBy As String
    Public Property TS As Date
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Nullable(Of DateTime)
    Public Property Active As Boolean
End Class
