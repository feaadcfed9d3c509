Namespace Enums
    ''' <summary>
    ''' A waybill whose number was entered by hand (printed outside) has range type 0.
    ''' </summary>
    Public Enum RangeType
        PrintedOutside = 0
        Prepaid = 1
        Account = 2
    End Enum
End Namespace
