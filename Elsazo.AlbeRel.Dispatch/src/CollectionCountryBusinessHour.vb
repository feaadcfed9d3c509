''' <summary>
''' Carries an integer Id and five strings, and the day and hour fields stay as unparsed text.
''' </summary>
Public Class CollectionCountryBusinessHour

    Public Property Id As Integer
    Public Property CountryCode As String
    Public Property Entity As String
    Public Property WorkingDays As String
    Public Property BusinessHours As String
    Public Property BusinessExceptionDays As String

End Class
