''' <summary>
''' Carries charge settings as plain read-write properties with no logic or validation; ChargeType
''' and DocumentTypeID are nullable so they can stay unset, while CentralCharge and
''' MaximumSearchableRecords default to False and zero.
''' </summary>
Public Class AllowedChargeExtraDetail
    Public Property Code As String
    Public Property Description As String
    Public Property ProductGroup As String
    Public Property ChargeCode As String
    Public Property ChargeType As Nullable(Of Char)
    Public Property DocumentTypeID As Nullable(Of Integer)
    Public Property OtherAmount1Name As String
    Public Property OtherAmount2Name As String
    Public Property OtherAmount3Name As String
    Public Property OtherAmount4Name As String
    Public Property OtherAmount5Name As String
    Public Property ItemType As String
    Public Property CentralCharge As Boolean
    Public Property MaximumSearchableRecords As Integer
    Public Property UserID As String
End Class
