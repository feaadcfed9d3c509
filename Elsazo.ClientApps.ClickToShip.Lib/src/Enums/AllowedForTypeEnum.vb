' Tells whether an item applies to the origin or the destination.
Namespace Enums
    Public Enum AllowedForTypeEnum
        Origin = 1
        Destination = 2
    End Enum
End Namespace
