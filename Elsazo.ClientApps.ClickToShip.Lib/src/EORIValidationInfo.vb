''' <summary>
''' Holds whether EORI validation is active and which country codes it covers.
''' </summary>
Public Class EORIValidationInfo
    Public Property IsValidationActive As Boolean
    Public Property CountryCodes As String()
End Class
