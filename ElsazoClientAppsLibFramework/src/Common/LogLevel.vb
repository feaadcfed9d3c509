Namespace Common.Enumerations

    ''' <summary>
    ''' With no values given, Info is 0 and Error is 1.
    ''' </summary>
    Public Enum LogLevel
        Info
        [Error]
    End Enum

End Namespace
