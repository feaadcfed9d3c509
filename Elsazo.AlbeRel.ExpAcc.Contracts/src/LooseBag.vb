''' <summary>
''' Plain record describing loose bags, with no behaviour or validation.
''' </summary>
Public Class LooseBag
    Public Property BagID As String
    Public Property ActualWeight As Single
    Public Property BagsNumber As Integer
    Public Property Remarks As String
End Class
