''' <summary>
''' Groups fixed constants in three stateless classes: numeric setting identifiers, string keys for
''' additional properties, and names of additional-property categories. Because they are Const,
''' their values are compiled into each assembly that references them, so changing a value needs
''' those assemblies rebuilt.
''' </summary>
Public Class SettingIDs
    Public Const EORIValidation As Integer = 397
    Public Const EORICountryCodes As Integer = 399
    Public Const LimitationsOfLiabilityEXP As Integer = 406
    Public Const LimitationsOfLiabilityDOM As Integer = 407
End Class

''' <summary>
''' Callers receive the string values, not the constant names, so renaming a constant is harmless
''' but editing a value changes the key everywhere it is used.
''' </summary>
Public Class AdditionalPropertyConstants
    Public Const TAX_PAID_KEY As String = "TaxPaid"
    Public Const TAX_AMOUNT_KEY As String = "TaxAmount"
    Public Const INVOICE_NUMBER_KEY As String = "InvoiceNumber"
    Public Const INVOICE_DATE_KEY As String = "InvoiceDate"
    Public Const CONSIGNEE_TAX_ID_VAT_EIN_NUMBER As String = "ConsigneeTaxIDVATEINNumber"
    Public Const NOTIFY_ON_EVERY_SHIELDED_SHIPMENT_KEY As String = "NotifyOnEveryShieldedShipment"
    Public Const NOTIFY_ON_SHIELD_WORTHY_UNSHIELDED_SHIPMENTS_KEY As String = "NotifyOnShieldWorthyUnShieldedShipments"
    Public Const BRAND_NAME_KEY As String = "BrandName"
    Public Const BUSINESS_TYPE_KEY As String = "BusinessType"
    Public Const EXPECTED_OFD_ROUTE_KEY As String = "ExpectedOFDRoute"
    Public Const SHIPPER_TAX_ID_VAT_EIN_NUMBER_KEY As String = "ShipperTaxIDVATEINNumber"
    Public Const EXPORTER_TYPE_KEY As String = "ExporterType"
    Public Const Shpr_IOSS As String = "IOSS"
    Public Const OTP As String = "OTP"
    Public Const Shpr_EORI As String = "ShipperEORI"
    Public Const Shpr_EOR As String = "ExporterOfRecord"
    Public Const Cons_EORI As String = "ConsigneeEORI"
    Public Const Cons_IOR As String = "ImporterOfRecord"
    Public Const ADDRESS_SHORT_CODE As String = "AddressShortCode"
End Class

''' <summary>
''' Category names are kept apart from the property keys above, and the casing of each value
''' differs.
''' </summary>
Public Class AdditionalPropertyCategoryConstants
    Public Const CUSTOMS_CLEARANCE_NAME As String = "CustomsClearance"
    Public Const SHIELD_NAME As String = "SHIELD"
    Public Const SHIPMENT_PROFILE_NAME As String = "ShipmentProfile"
End Class
