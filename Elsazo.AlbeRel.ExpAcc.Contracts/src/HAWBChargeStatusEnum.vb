''' <summary>
''' Nests the HAWB charge status values, with Void at -1 and the others numbered 0 to 3.
''' </summary>
Public Class HAWBChargeStatusEnum
    Enum HAWBChargeStatus
        Void = -1
        PendingCalculation = 0
        Due = 1
        Settled = 2
        PendingAccount = 3
    End Enum
End Class
