' Carries a request to complete one or more collections, identified by GUID. It adds pickup date
' and time, comments, user, entity and per-product shipment details.
Imports System
Imports System.Collections.Generic

Public Class CompleteCollectionRequest
    Public Property CollectionGuids As List(Of Guid)
    ''' <summary>
    ''' Date and time are plain strings, so this class checks no format.
    ''' </summary>
    Public Property PickupDate As String
    Public Property PickupTime As String
    Public Property Comments As String
    Public Property UserID As String
    Public Property Entity As String
    Public Property ShipmentDetails As List(Of ShipmentDetail)
    ''' <summary>
    ''' Defaults to CollectionSourceEnum.NotAvaliable, so a request that never sets Source still has
    ''' a defined value.
    ''' </summary>
    Public Property Source As CollectionSourceEnum = CollectionSourceEnum.NotAvaliable
End Class

Public Class ShipmentDetail
    Public Property ProductGroup As String
    Public Property ProductType As String
    ''' <summary>
    ''' Nullable, so each of these can be left unset, which stays distinct from an explicit zero.
    ''' </summary>
    Public Property HAWBs As Nullable(Of Integer)
    Public Property Pieces As Nullable(Of Integer)
    Public Property CashAmt As Nullable(Of Decimal)
End Class
