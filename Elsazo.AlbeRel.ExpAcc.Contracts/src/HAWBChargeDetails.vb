''' <summary>
''' Plain charge row with no DataContract attribute, where CategoryId is a Byte and so ranges 0 to
''' 255.
''' </summary>
Public Class HAWBChargeDetails

    Public Property Id As Integer
    Public Property CategoryId As Byte
    Public Property ChargeId As Integer
    Public Property Code As String
    Public Property Value As Single
    Public Property Ts As Date

End Class
