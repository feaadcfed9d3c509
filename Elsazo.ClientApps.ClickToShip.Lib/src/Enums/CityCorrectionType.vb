' Marks a city correction as Quadetro-defined or user-defined.
Namespace Enums
    Public Enum CityCorrectionType
        QuadetroDefined = 1
        UserDefined = 2
    End Enum
End Namespace
