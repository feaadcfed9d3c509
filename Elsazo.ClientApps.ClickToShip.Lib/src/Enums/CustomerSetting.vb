' Names one customer setting by its fixed numeric value of 13.
Namespace Enums
    Public Enum CustomerSetting
        AllowManualAWBEntry = 13
    End Enum
End Namespace
