' Plain data holder for a scheduled collection entry, with its identifiers, creator, creation date
' and a byte status.
Imports Elsazo.Core.Base


Public Class MidNightScheduledCollection
#Region "Public Properties"
    Public Property ID As Integer
    Public Property GUID As Guid
    Public Property CreatedBy As String
    Public Property CreatedDate As Date
    Public Property Status As Byte
#End Region
End Class
