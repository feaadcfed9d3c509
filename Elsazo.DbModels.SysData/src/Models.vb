''' <summary>
''' Plain data classes for country reference data (states, ports, carrier flights, service
''' offerings, post code ranges) and for a company's suppliers, key people and contacts. Each class
''' holds key values such as CountryCode, CompanyId or PersonId next to object properties for the
''' same related records, so the two need to be set consistently. Collections that start as an empty
''' HashSet are never Nothing on a new object and ignore adding the same object twice; Cities and
''' Companies stay Nothing until assigned.
''' </summary>
Public Class SysCountryState

#Region " Primitive Properties "

    Public Property Name As String

    Public Property Code As String

    Public Property CountryCode As String

#End Region

#Region " Navigation Properties "

    Public Property Country As SysCountry

    Public Property Cities As ICollection(Of SysCity)

#End Region

End Class


Public Class SysCountryPort

#Region " Primitive Properties "

    Public Property Code As String

    Public Property Name As String

    Public Property Type As String

    Public Property CountryCode As String

#End Region

#Region " Navigation Properties "

    Public Property Country As SysCountry

    Public Property Companies As ICollection(Of SysCompany)

#End Region

#Region " Calculated Properties "

    ''' <summary>
    ''' Set and stored like the other properties, despite its region; Nothing means no time zone is
    ''' known.
    ''' </summary>
    Public Property TimeZone As Nullable(Of Decimal)

#End Region

End Class


Public Class SysCarrierFlight

#Region " Primitive Properties "

    Public Property Id As Int32

    Public Property OriginPortCode As String

    Public Property DestinationPortCode As String

    Public Property CarrierCutoff As String

    Public Property CarrierCutoffDay As Integer

    Public Property DaysOfWeek As String

    Public Property CarrierCode As String

    Public Property FlightNumber As Int32

    Public Property ETD As String

    Public Property ETA As String

    ''' <summary>
    ''' As a Byte it holds only 0 through 255, while CarrierCutoffDay is an Integer.
    ''' </summary>
    Public Property ETADay As Byte

    Public Property ViaPortCode As String

    ''' <summary>
    ''' Three states: True, False, or Nothing when the flag is unset.
    ''' </summary>
    Public Property Active As Boolean?

#End Region

#Region " Navigation Properties "

    Public Property OriginPort As SysCountryPort

    Public Property DestinationPort As SysCountryPort
    Public Property Carrier As SysCarrier

#End Region

End Class


Public Class SysServiceOffering

#Region " Primitive Properties "

    Public Property Id As Int32

    Public Property CountryCode As String

    Public Property CompanyId As Int32

    Public Property Code As String

    Public Property ProductGroups As String

    Public Property ProductTypes As String

    Public Property ServiceMode As String

    Public Property ServiceLevel As Byte

    Public Property AvailableServices As String

    Public Property CutOffTime As String

    Public Property CutOffDayOfWeek As String

    ''' <summary>
    ''' Nothing means the offering has no default city; DefaultCity below holds the matching object.
    ''' </summary>
    Public Property DefaultCityId As Integer?

    Public Property OriginCompanyCode As String

    Public Property Description As String

    Public Property Beyond As Byte
#End Region

#Region " Navigation Properties "

    Public Property Country As SysCountry

    Public Property Company As SysCompany
    ''' <summary>
    ''' The other side of this link is SysPostCode.ServiceOfferings, so a pairing may need adding to
    ''' both collections.
    ''' </summary>
    Public Property PostCodes As ICollection(Of SysPostCode) = New HashSet(Of SysPostCode)
    Public Property DefaultCity As SysCity

#End Region

End Class

Public Class SysPostCode

#Region " Primitive Properties "

    Public Property Id As Int32

    Public Property ServiceOfferings As ICollection(Of SysServiceOffering) = New HashSet(Of SysServiceOffering)

    Public Property CountryCode As String

    Public Property PostCodePrefix As String

    Public Property PostCodeFrom As String

    Public Property PostCodeTo As String

    Public Property PostCodeSufix As String

    Public Property CityId As Int32

    ''' <summary>
    ''' Nullable, unlike CityId, so a post code range can have a city without a suburb.
    ''' </summary>
    Public Property SuburbId As Integer?

#End Region

#Region " Navigation Properties "

    Public Property Country As SysCountry

    Public Property City As SysCity

    Public Property Suburb As SysSuburb

#End Region

End Class

Public Class SysCompanySupplier

    Public Property Id As Int32
    Public Property Name As String
    Public Property CompanyId As Int32
    Public Property Company As SysCompany
    Public Property Contacts As ICollection(Of SysPerson) = New HashSet(Of SysPerson)
    Public Property Address As SysAddress
    ''' <summary>
    ''' New suppliers start active until this is set to True.
    ''' </summary>
    Public Property Inactive As Boolean = False
    Public Property OtherProperties As ICollection(Of SysSupplierOtherProperty) = New HashSet(Of SysSupplierOtherProperty)
End Class

''' <summary>
''' Has no Id of its own, so a row is told apart only by its CompanyId, PersonTypeCode and PersonId
''' values.
''' </summary>
Public Class SysCompanyKeyPerson
    Public Property CompanyId As Int32
    Public Property PersonTypeCode As String
    Public Property PersonId As Int32
    Public Property Person As SysPerson
    Public Property Company As SysCompany
    Public Property PersonType As SysCompanyKeyPersonType
End Class
Public Class SysCompanyContact
    Public Property CompanyId As Int32
    Public Property PersonId As Int32
    ''' <summary>
    ''' Defaults to 0, so contacts added without an order all share the same value.
    ''' </summary>
    Public Property DisplayOrder As Integer
    Public Property Company As SysCompany
    Public Property Person As SysPerson
End Class
