' Gives the result of a login attempt; Success is 3, not the first value.
Namespace Enums
    Public Enum LoginEnum
        InvalidUserName = 1
        InvalidPassword = 2
        Success = 3
        DeactivatedUserAccount = 4
    End Enum
End Namespace
