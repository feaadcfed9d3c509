' Holds one history entry for a collection, with its identifiers, reason code, action date,
' optional branch, source, two comment fields and user, and no behaviour of its own.
Imports Elsazo.Core.Base

Public Class CollectionHistoryRecord
#Region "Public Properties"
    Public Property ID As Integer
    Public Property CollectionGUID As Guid
    Public Property PINumber As String
    Public Property ReasonCode As String
    Public Property ActionDate As Date
    Public Property Entity As String
    ''' <summary>
    ''' Nullable, so an entry may carry no branch.
    ''' </summary>
    Public Property BranchID As Integer?
    Public Property Source As Byte
    Public Property Comments1 As String
    Public Property Comments2 As String
    Public Property UserID As String
    Public Property TS As Date
#End Region
End Class
