''' <summary>
''' A weight-break row carrying RSProductTypeID, Single break and increment values, and IncludeBase
''' as text.
''' </summary>
Public Class RateSheetBreak
    Public Property ID As Integer
    Public Property RSProductTypeID As Integer
    Public Property WeightBreak As Single
    Public Property BreakIncrement As Single
    Public Property IncrementCharge As Single
    Public Property IncludeBase As String
End Class
