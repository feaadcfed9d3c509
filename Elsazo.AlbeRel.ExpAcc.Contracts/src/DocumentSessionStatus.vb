''' <summary>
''' Byte-backed session outcome; Default is zero, the value unassigned fields hold.
''' </summary>
Public Enum DocumentSessionStatus As Byte
    [Default] = 0
    SessionCreated = 1
    SessionCreatedWithErrors = 2
End Enum
