' Lists column data kinds, numbered 1 to 5: text, number, date-time, boolean and GUID.
Namespace Enums
    Public Enum ColumnTypeEnum
        Text = 1
        Number = 2
        DateTime = 3
        Bool = 4
        Guid = 5
    End Enum
End Namespace
