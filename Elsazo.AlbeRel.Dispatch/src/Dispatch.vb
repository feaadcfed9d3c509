''' <summary>
''' Declares plain data holders made only of auto-implemented properties, with no methods, so they
''' store values without any checks of their own. Three classes share a Guid-typed CollectionGUID
''' property, through which their values can be matched.
''' </summary>
Public Class AWBsHistory
    Public Property HAWBID As Integer
    Public Property PINumber As String
    Public Property ProblemCode As String
    Public Property Comments1 As String

    Public Property Comments2 As String
    ''' <summary>
    ''' Short caps Pieces at 32767, so assigning a larger Integer throws OverflowException unless
    ''' integer overflow checks are turned off.
    ''' </summary>
    Public Property Pieces As Short
    Public Property ActionDate As DateTime
    Public Property EntityID As Short
    ''' <summary>
    ''' Byte limits Source to 0 through 255, while the Source of CollectionAutoAssignSessionsRecord
    ''' is a full Integer.
    ''' </summary>
    Public Property Source As Byte
    Public Property UserID As String
    Public Property TS As DateTime
    Public Property BranchID As Integer

    ''' <summary>
    ''' Both coordinates are nullable, so an entry can have no position at all; they start as
    ''' Nothing rather than the zero that the non-nullable fields above default to.
    ''' </summary>
    Public Property GeoLongitude As Decimal?
    Public Property GeoLatitude As Decimal?
End Class

Public Class CollectionAutoAssignSessionsRecord
    Public Property ID As Integer
    Public Property CollectionGUID As Guid
    Public Property Processed As Integer
    Public Property Source As Integer
    Public Property UserID As String
    ''' <summary>
    ''' As a Byte, Attempts cannot go past 255.
    ''' </summary>
    Public Property Attempts As Byte
    Public Property ActionDate As DateTime
    Public Property CreatedDate As DateTime
    Public Property ModifiedDate As DateTime
    Public Property Description As String
    Public Property ErrorDescription As String
    Public Property EntityId As Integer?
End Class

Public Class CollectionCountryRecord
    Public Property CountryCode As String
    Public Property CollectionStatus As Integer
    Public Property CollectionFRTStatus As Integer
End Class

Public Class CollectionDetail
    Public Property ID As Integer
    Public Property CollectionGUID As Guid
    Public Property ProductGroup As String
    Public Property ProductType As String
    Public Property Shipments As Short
    Public Property Payment As String
    ''' <summary>
    ''' Nullable charges keep "not set" (Nothing) apart from an actual 0.
    ''' </summary>
    Public Property Charges As Decimal?
    Public Property ExtraCharges As Decimal?
    ''' <summary>
    ''' Nullable(Of T) is the same type as the T? shorthand used on Charges.
    ''' </summary>
    Public Property Pieces As Nullable(Of Integer)
    Public Property Weight As Nullable(Of Single)
    Public Property Dimensions As String
    Public Property TS As Date
    Public Property Comments As String
    Public Property Cube As Nullable(Of Single)
    Public Property PackageType As Byte
    Public Property DestinationEntity As String
    Public Property DestinationCountry As String
End Class

Public Class CollectionAddtionalAddressRecord
    Public Property ID As Integer
    Public Property Type As String
    Public Property CollectionGUID As Guid

    Public Property DeliveryCustomerName As String
    Public Property DeliveryContactPerson As String
    Public Property DeliveryAddressLine As String
    Public Property DeliveryCity As String
    Public Property DeliveryState As String
    Public Property DeliveryPostCode As String
    Public Property DeliveryCountryCode As String
    Public Property DeliveryLocationCode As String
    Public Property DeliveryPhone As String
    Public Property DeliveryPhone2 As String
    Public Property DeliveryMobile As String
    ''' <summary>
    ''' The time window is kept as text, so nothing here parses or orders it, unlike the typed
    ''' DeliveryDate, which may be Nothing.
    ''' </summary>
    Public Property EarliestTime As String
    Public Property LatestTime As String
    Public Property TS As DateTime
    Public Property CreatedBy As String
    Public Property DeliveryDate As DateTime?
End Class
