' Says what an export covers: waybills, addresses or pickups.
Namespace Enums
    Public Enum ExportTypeEnum
        Waybills = 1
        Addresses = 2
        Pickups = 3
    End Enum
End Namespace
