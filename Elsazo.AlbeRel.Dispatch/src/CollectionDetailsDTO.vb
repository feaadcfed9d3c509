''' <summary>
''' Holds one detail row of a collection, linked to its collection by CollectionGUID, with product,
''' payment, charge and measurement values. Charges, ExtraCharges, Pieces, Weight and Cube are
''' nullable, so a missing value stays Nothing rather than becoming zero, while currency and units
''' travel as separate strings.
''' </summary>
Public Class CollectionDetailsDTO
    Public Property ID As Integer

    Public Property CollectionGUID As System.Guid

    Public Property ProductGroup As String

    Public Property ProductType As String

    Public Property Shipments As Short

    Public Property Payment As String

    Public Property Charges As Decimal?

    Public Property ExtraCharges As Decimal?

    Public Property Pieces As Integer?

    Public Property Weight As Single?

    Public Property Dimensions As String

    Public Property TS As DateTime

    Public Property Comments As String

    Public Property Cube As Single?

    Public Property PackageType As Byte

    Public Property Currency As String

    Public Property WeightUnit As String

    Public Property DimensionsUnit As String

    Public Property DestinationEntity As String

    Public Property DestinationCountry As String

End Class
