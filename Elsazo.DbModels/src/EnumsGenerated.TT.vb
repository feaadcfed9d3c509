''' <summary>
''' Integer result codes for resolving an address; 0 is success, and 4 and 9–99 are unused.
''' </summary>
Public Enum AddressResolveStatus As Integer
    Success = 0
    InvalidCountry = 1
    InvalidZipCode = 2
    InvalidCompanyCode = 3
    CompanyCodeRequired = 5
    InvalidCityName = 6
    CityNameRequired = 7
    ServiceOfferingUnavailable = 8
    UnspecifiedError = 100
End Enum

''' <summary>
''' Audit action codes, numbered 0 through 2.
''' </summary>
Public Enum AuditActions As Integer
    I = 0
    U = 1
    D = 2
End Enum
