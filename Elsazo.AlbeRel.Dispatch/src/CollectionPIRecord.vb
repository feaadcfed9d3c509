' Plain data holder for a status and condition code pair, with their descriptions,
' customer-visibility flags, mandatory comment text, a final-status flag and an active flag.
Imports Elsazo.Core.Base

Public Class CollectionPIRecord

#Region "Public Properties"
    ''' <summary>
    ''' Nullable, unlike the IDs of the other records, so it may be left unset.
    ''' </summary>
    Public Property ID As Integer?
    Public Property PINumber As String
    Public Property StatusCode As String
    Public Property ConditionCode As String
    Public Property CustomerView As Boolean
    Public Property CustomerViewComment1 As Boolean
    Public Property CustomerViewComment2 As Boolean
    Public Property MandatoryComment As String
    Public Property FinalStatus As Boolean
    Public Property StatusCodeDescription As String
    Public Property ConditionDescription As String
    Public Property CustomerDescription As String
    Public Property Category As String
    Public Property Active As Boolean
#End Region

End Class
