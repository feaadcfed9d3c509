''' <summary>
''' Names the interchange channels, numbered 0 through 7 in declaration order.
''' </summary>
Public Enum WelranoInterchangeChannel
    NativeCall = 0
    ReceivingService = 1
    COMClient = 2
    HTTPPost = 3
    ManualPosting = 4
    ManualRetry = 5
    WebServiceCall = 6
    QueueManager = 7
End Enum
