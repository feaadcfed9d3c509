''' <summary>
''' Mutable record with integer ids for contract, price zone and ratesheet, country and town text, a
''' byte exception type, and audit fields.
''' </summary>
Public Class CustomersContractsException
    Property ID() As Integer
    Property ContractID() As Integer
    Property PriceZoneID() As Integer
    Property CountryCode() As String
    Property TownName() As String
    Property RatesheetID() As Integer
    Property ExceptionType() As Byte
    Property CreatedBy() As String
    Property ModifiedBy() As String
    Property ModifiedDate() As Date
    Property TS() As Date
End Class
