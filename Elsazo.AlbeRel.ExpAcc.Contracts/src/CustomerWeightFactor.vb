''' <summary>
''' Plain data record pairing an integer WeightFactor with entity, account, product group and type.
''' </summary>
Public Class CustomerWeightFactor
    Property ID As Integer
    Property Entity As String
    Property AccountID As Integer
    Property ProductGroup As String
    Property ProductType As String
    Property WeightFactor As Integer
End Class
