' NotPrinted is 0, so an unset field of this type reads as not printed.
Namespace Enums
    Public Enum PrintedFlag
        NotPrinted = 0
        Printed = 1
        ModifiedAfterBeingPrinted = 2
    End Enum
End Namespace
