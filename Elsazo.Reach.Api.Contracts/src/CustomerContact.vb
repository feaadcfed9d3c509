''' <summary>
''' Carries one customer contact as plain settable properties with no logic, so callers must check
''' values themselves.
''' </summary>
Public Class CustomerContact
    Public Property ID As Integer
    Public Property Salutation As String
    Public Property FirstName As String
    Public Property LastName As String
    Public Property Gender As String
    Public Property Title As String
    Public Property TitleCode As String
    Public Property Department As String
    Public Property SourceID As Integer
    ''' <summary>
    ''' The three role flags are separate Booleans, so a contact may hold any mix of these roles or
    ''' none.
    ''' </summary>
    Public Property DayToDayContact As Boolean
    Public Property DecisionMakerContact As Boolean
    Public Property BillingContact As Boolean
    Public Property MailRestriction As Boolean
    Public Property EmailAddress As String
    Public Property FaxNumber As String
    Public Property Privileged As Boolean
    Public Property AgeGroup As String
    ''' <summary>
    ''' These Nullable dates stay Nothing when unknown, unlike ModifiedDate, which reads as
    ''' DateTime.MinValue if never set.
    ''' </summary>
    Public Property BirthDate As Nullable(Of DateTime)
    Public Property VisitationFrequencyID As Nullable(Of Integer)
    Public Property LastVisitDate As Nullable(Of DateTime)
    Public Property NextVisitDate As Nullable(Of DateTime)
    Public Property Deleted As Boolean
    Public Property ModifiedBy As String
    Public Property ModifiedDate As DateTime
    Public Property CreatedBy As String
    Public Property TS As DateTime
    Public Property Position As String
End Class
