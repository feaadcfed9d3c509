' Identifies database files; MainDB is 0, the default value and the result for unrecognised region
' codes.
Namespace Enums
    Public Enum DBFileEnum
        MainDB = 0
        AddressbookDB = 1
        LocalDB = 10
        GlobalDB = 20

        RegionADB = 101
        RegionBDB = 102
        RegionCDB = 103
        RegionDDB = 104

    End Enum

End Namespace
