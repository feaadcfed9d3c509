''' <summary>
''' Holds enumerations used by the contracts: a settlement status where zero is success and each
''' failure is negative, payment kinds, report sources and search operators. Where values are
''' explicit, they fix the integer each member carries.
''' </summary>
Public Enum SettleShipmentChargesStatuses
    FailureAfterOderAuthorized = -101
    CaptureFailed = -4
    AuthorizationFailed = -3
    CurrencyCardTypeMismatch = -2
    InternalServerError = -1
    Success = 0
End Enum

Public Enum PaymentTypes
    ShippingCharges
    CustomsCharges
    ShippingChargesAndCustomsCharges
End Enum

Public Enum ReportIDSource
    StandardDocument = 1
    ElecDoucment = 2
End Enum

Public Enum SearchOperatorEnum
    EqualsTo = 1
    NotEqualsTo = 2
    BeginsWith = 3
    Contains = 4
    GreaterThan = 5
    GreaterThanOrEquals = 6
    LessThan = 7
    LessThanOrEquals = 8
    EqualsToList = 9
    NotEqualsToList = 10
    Between = 11
End Enum
