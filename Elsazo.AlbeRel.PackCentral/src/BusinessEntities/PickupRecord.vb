' Groups one customer's pack pickup record with its waybills, its attachments keyed by string, its
' billing details and its item lines, without data contract attributes.
Namespace BusinessEntities

Public Class PickupRecord

    Public Property CustomerID() As Guid

    Public Property PackPickupRecord() As Contracts.PackPickupRecord

    Public Property Waybills() As List(Of Contracts.PackWaybillRecord)

    Public Property Attachments() As Dictionary(Of String, Byte())

    Public Property Source As Integer

    Public Property UserID() As String

    Public Property BillingName() As String

    Public Property BillingContact() As String

    Public Property WeightUnit() As String

    Public Property Dimensions() As String

    Public Property CollectionStatus() As String

    Public Property PickupItems() As List(Of PickupItemDetail)

    ''' <summary>
    ''' Starts as an empty string, so reading it on a new record never yields Nothing.
    ''' </summary>
    Public Property ProductGroup() As String = String.Empty

End Class

End Namespace
