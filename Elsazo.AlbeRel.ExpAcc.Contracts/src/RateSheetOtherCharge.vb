''' <summary>
''' An other-charge row carrying RSProductTypeID, whose base and increment weights and charges are
''' nullable Double, so each may be Nothing.
''' </summary>
Public Class RateSheetOtherCharge

    Public Property ID As Integer
    Public Property RSProductTypeID As Integer
    Public Property OtherChargeCode As String
    Public Property BaseWeight As Double?
    Public Property BaseCharge As Double?
    Public Property WeightIncrement As Double?
    Public Property IncrementCharge As Double?
End Class
