' Chooses the printing mode: fixed, normal or custom.
Namespace Enums
    Public Enum PrintingMode
        Fixed = 1
        Normal = 2
        Custom = 3
    End Enum
End Namespace
