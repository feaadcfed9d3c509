Namespace Enums
    ''' <summary>
    ''' An account's RangeTypeDOM/RangeTypeEXP: Stock accounts take their waybill numbers from
    ''' their own stock ranges (AccountRanges, range type 1).
    ''' </summary>
    Public Enum RangeTypeOptions
        Stock = 3
    End Enum
End Namespace
