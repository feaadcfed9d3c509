' Pairs a collection GUID with an AutoAssignSourcesEnum value to request automatic assignment of
' that one collection.
Imports System

Public Class AutoAssignCollectionRequest
    Public Property CollectionGUID As Guid
    Public Property SourceID As AutoAssignSourcesEnum
End Class
