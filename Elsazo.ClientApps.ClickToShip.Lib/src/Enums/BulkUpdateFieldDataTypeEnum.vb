' Gives the data type of a bulk-update field: text or bit.
Namespace Enums
    Public Enum BulkUpdateFieldDataTypeEnum
        Text = 1
        Bit = 2
    End Enum
End Namespace
