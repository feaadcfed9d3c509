' Numbers components from 1; the values skip 9, so Reports is 10 and UpgradeManager is 11.
Namespace Enums
    Public Enum ComponentTypeEnum
        Main = 1
        AddressBookDB = 2
        GlobalDB = 3
        LocalDB = 4
        RegionADB = 5
        RegionBDB = 6
        RegionCDB = 7
        RegionDDB = 8
        Reports = 10
        UpgradeManager = 11
    End Enum

End Namespace
