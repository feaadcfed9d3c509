''' <summary>
''' Holds one country's reference data as plain settable properties with no behaviour of its own:
''' codes and names, a Short calling prefix, seven postcode mask strings, week and business-hour
''' strings, and a Decimal time zone value. Four object references (geo zone, currency,
''' administrative region, manager) each sit beside a matching key property. The region and manager
''' keys are Nullable(Of Integer), so a country may have neither. The four collections start as
''' empty HashSets, so a new instance can be iterated or added to without a Nothing check, and
''' re-adding an equal item leaves a set unchanged.
''' </summary>
Public Class SysCountry

#Region "Primitive Properties"

    Public Property Code() As String
    Public Property Name() As String
    Public Property ISOCode() As String
    Public Property ISONumber() As String
    Public Property InternationalCallingPrefix() As Short
    Public Property AlternateName() As String
    Public Property Aliases() As String

#End Region

#Region "Navigation Properties"

    Public Property GeoZone() As SysGeoZone
    Public Property GeoZoneCode() As String
    Public Property Currency() As SysCurrency
    Public Property CurrencyCode() As String
    Public Property Capital() As String
    Public Property AdministrativeRegion() As SysAdministrativeRegion
    Public Property AdministrativeRegionId() As Nullable(Of Integer)
    Public Property PostCodeOption() As String
    Public Property PostCodeMask1() As String
    Public Property PostCodeMask2() As String
    Public Property PostCodeMask3() As String
    Public Property PostCodeMask4() As String
    Public Property PostCodeMask5() As String
    Public Property PostCodeMask6() As String
    Public Property PostCodeMask7() As String
    Public Property WeekBegins() As String
    Public Property WeekEnds() As String
    Public Property BusHrsTime() As String
    Public Property LunchHrsTime() As String
    Public Property Manager() As SysPerson
    Public Property ManagerId() As Nullable(Of Integer)
    Public Property TimeZone() As Decimal
    Public Property States() As ICollection(Of SysCountryState) = New HashSet(Of SysCountryState)
    Public Property Ports() As ICollection(Of SysCountryPort) = New HashSet(Of SysCountryPort)
    Public Property CountryGroups() As ICollection(Of SysCountryGroup) = New HashSet(Of SysCountryGroup)
    Public Property OtherProperties() As ICollection(Of SysCountryOtherProperty) = New HashSet(Of SysCountryOtherProperty)
    Public Property GeoPosition() As SysGeoPosition

#End Region

End Class
