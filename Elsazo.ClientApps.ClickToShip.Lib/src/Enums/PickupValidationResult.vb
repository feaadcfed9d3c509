' Gives the outcome of a pickup check: seven failure reasons numbered 1 to 7, then Valid as 8.
Namespace Enums
    Public Enum PickupValidationResult
        PickupDateInThePast = 1
        PickupDateInTheFuture = 2
        ClosingDateLessThanPickupDate = 3
        ReadyTimeOutsideEntityBusinessHours = 4
        ReadyTimeGreaterThanCutOffTime = 5
        ReadyTimeEarlierThanMinimumLeadTime = 6
        ReadyTimeOutsideEntityBusinessWorkingDays = 7
        Valid = 8
    End Enum
End Namespace
