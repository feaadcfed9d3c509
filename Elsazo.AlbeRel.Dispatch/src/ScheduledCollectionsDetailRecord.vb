''' <summary>
''' Holds product group and type figures keyed by ScheduledCollectionID. Shipments is a non-nullable
''' Long that defaults to 0. Charges, extra charges, pieces and weight are nullable, and Dimensions
''' stays free text.
''' </summary>
Public Class ScheduledCollectionsDetailRecord

    Public Property ID As Integer
    Public Property ScheduledCollectionID As Integer
    Public Property ProductGroup As String
    Public Property ProductType As String
    Public Property Shipments As Long
    Public Property Payment As String
    Public Property Charges As Nullable(Of Single)
    Public Property ExtraCharges As Nullable(Of Single)
    Public Property Pieces As Nullable(Of Integer)
    Public Property Weight As Nullable(Of Single)
    Public Property Dimensions As String
    Public Property TS As Date
    Public Property Comments As String

    End Class
