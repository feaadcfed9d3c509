Namespace Enums
    ''' <summary>
    ''' There are no explicit values: NA is 0 and is the default, Online is 1 and Offline is 2.
    ''' KMDomestic (3), which ValidationSession checks for, is not one that Mode returns.
    ''' </summary>
    Public Enum ModeEnum
        NA
        Online
        Offline
        KMDomestic
    End Enum

End Namespace
