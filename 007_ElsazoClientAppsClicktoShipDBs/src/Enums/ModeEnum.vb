Namespace Enums
    ''' <summary>
    ''' There are no explicit values: NA is 0 and is the default, Online is 1 and Offline is 2.
    ''' </summary>
    Public Enum ModeEnum
        NA
        Online
        Offline
    End Enum

End Namespace
