''' <summary>
''' Data holder for a processing session, with a Guid, a category, counts of total, processed and
''' failed charges, a status, a user, an optional processed date and exception text.
''' </summary>
Public Class HAWBChargesSession
    Public Property Id As Integer
    Public Property Guid As Guid
    Public Property Category As Byte
    Public Property TotalCharges As Integer
    Public Property ProcessedCharges As Integer
    Public Property FailedCharges As Integer
    Public Property Status As Byte
    Public Property TS As Date
    Public Property UserId As String
    Public Property ProcessedDate As Date?
    Public Property Exception As String
    ''' <summary>
    ''' Starts as an empty HashSet, so items can be added without a null check; the HashSet drops
    ''' duplicate references.
    ''' </summary>
    Public Property Details As ICollection(Of HAWBChargesSessionDetails) = New HashSet(Of HAWBChargesSessionDetails)
End Class
