''' <summary>
''' Result codes: zero is Failed, one Success, minus one FailedWithException.
''' </summary>
Public Enum AutoDispatchingCollectionResultStatus
    Failed = 0
    Success = 1
    FailedWithException = -1
End Enum
