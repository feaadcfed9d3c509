' Carries a request to transfer one or more collections, identified by GUID, to a branch and
' dispatcher given as integers. It also carries comments, user and entity.
Imports System
Imports System.Collections.Generic

Public Class TransferCollectionRequest
    Public Property CollectionGuids As List(Of Guid)
    Public Property BranchId As Integer
    Public Property Dispatcher As Integer
    Public Property Comments As String
    Public Property UserID As String
    Public Property Entity As String
    ''' <summary>
    ''' As in CompleteCollectionRequest, defaults to CollectionSourceEnum.NotAvaliable when not set.
    ''' </summary>
    Public Property Source As CollectionSourceEnum = CollectionSourceEnum.NotAvaliable
End Class
