' Task status values from 0; InProgress is 4, numbered after Completed and Invalid.
Namespace Enums

    Public Enum UpgradeTaskStatusEnum

        NotStarted = 0
        Downloaded = 1
        Completed = 2
        Invalid = 3
        InProgress = 4

    End Enum

End Namespace
