' Chooses whether a calculation uses weight or piece count.
Namespace Enums
    Public Enum CalculationWeightOption
        Weight = 1
        Pieces = 2
    End Enum
End Namespace
