''' <summary>
''' Carries one record of account settings and customer details as plain auto-implemented
''' properties, with no logic and no validation, so callers set and read every field directly and no
''' ranges are enforced. Unset fields keep the language defaults: Nothing for strings, False for
''' flags, zero for numbers and DateTime.MinValue for TS and LastModified. VolumetricFactor alone is
''' a nullable Single, so a missing value stays distinguishable from zero. Numeric types differ by
''' field: Single for TaxRate and the inbound weight, Decimal for the pallet limits and
''' CustomerLMConversionFactor, Int16 for InvoicingFrequency. Values moved between these fields
''' therefore change type and precision.
''' </summary>
Public Class CustomerSetting
    Property ID As Integer
    Property Entity As String
    Property AllowInboundCC As Boolean
    Property AllowOutboundCC As Boolean
    Property Allow3rdParty As Boolean
    Property AllowFOC As Boolean
    Property Wholesale As Boolean
    Property AccountType As Integer
    Property RequireShipperDetails As Boolean
    Property TaxOption As Boolean
    Property TaxRate As Single
    Property Currency As String
    Property ARAccount As String
    Property ARCurrency As String
    Property TS As DateTime
    Property InvoicingFrequency As Int16
    Property ProductGroup As String
    Property LastModified As DateTime
    Property DefaultProductType As String
    Property InvoiceDescription As String

    Property CustomerNo As String
    Property Name As String
    Property TeamID As Integer
    Property TeamCode As String
    Property TeamName As String
    Property AddressLine1 As String
    Property AddressLine2 As String
    Property AddressLine3 As String
    Property City As String
    Property PostCode As String
    Property [State] As String
    Property CountryCode As String
    Property CustomerReference As String
    Property PersonName As String
    Property Phone1 As String
    Property Phone2 As String
    Property Phone3 As String
    Property Fax As String
    Property CRMCurrency As String
    Property CRMCategory As String
    Property TaxOffice As String

    Property Deleted As Boolean
    Property RequiredShipperReference As Boolean
    Property AllowInboundCCWeight As Single
    Property Blocked As Boolean
    Property BlockedReason As String
    Property AllowInboundCCWeightUnit As String
    Property VolumetricFactor As Single?
    Property AllowImportOnDemand As Boolean

    'DROPBOX
    Property HasDropBox As Boolean
    Property MaxStackablePalletHeight As Decimal
    Property MaxStackablePalletWeight As Decimal

    'Customer LM Conversion Factor
    Property CustomerLMConversionFactor As Decimal

    'Sub Group Field
    Property InvoiceSubGroupField As String
End Class
