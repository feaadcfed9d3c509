Namespace Enums
    ''' <summary>
    ''' Only 1 and 2 are defined, so a zero value matches neither range type.
    ''' </summary>
    Public Enum RangeType
        Prepaid = 1
        Account = 2
    End Enum
End Namespace
