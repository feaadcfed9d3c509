' Reports the auto-dispatching outcome for one collection: its GUID, a reference string, a status
' enum value and a free-text message.
Imports System

Public Class AutoDispatchingCollectionResult

    Public Property CollectionGuid As Guid
    Public Property Reference As String
    Public Property Status As AutoDispatchingCollectionResultStatus
    Public Property Message As String
End Class
