' Contract that maps a word to a token string.
Namespace PhoneticMatch
Public Interface IPhoneticMatch
    Function CreateToken(ByVal word As String) As String
End Interface
End Namespace
