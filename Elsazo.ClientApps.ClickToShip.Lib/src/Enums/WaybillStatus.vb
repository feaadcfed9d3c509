Namespace Enums
    ''' <summary>
    ''' A waybill's Shpt_Status: New until it passes validation, ValidButPending until it is
    ''' manifested.
    ''' </summary>
    Public Enum WaybillStatus
        [New] = 0
        ValidButPending = 1
        Manifested = 2
    End Enum
End Namespace
