' Customer is a plain data holder for one customer's address, contact, billing, tax and
' shipping-permission values. It has only auto-implemented properties and carries no mapping
' attributes, no change notification and no validation. Callers fill and read it directly.
Imports System.Data.Linq.Mapping


Public Class Customer

    Public Property AccountType As Integer
    Public Property AddressLine1 As String
    Public Property AddressLine2 As String
    Public Property AddressLine3 As String
    Public Property Allow3rdParty As Boolean
    Public Property AllowFOC As Boolean
    Public Property AllowImportOnDemand As Boolean
    Public Property AllowInboundCC As Boolean
    Public Property AllowInboundCCWeight As Single
    Public Property AllowInboundCCWeightUnit As String
    Public Property AllowOutboundCC As Boolean
    Public Property ARAccount As String
    Public Property ARCurrency As String
    Public Property Blocked As Boolean
    Public Property BlockUpdateReason As String
    Public Property City As String
    Public Property CountryCode As String
    Public Property CreditStatus As String
    Public Property Currency As String
    Public Property CustomerCurrency As String
    Public Property CustomerID As Integer
    Public Property CustomerType As String
    Public Property DefaultProductType As String
    Public Property Deleted As Boolean
    Public Property Email As String
    Public Property Entity As String
    Public Property HasDropBox As Boolean
    Public Property InvoicingFrequency As Short
    ''' <summary>
    ''' As a Date, this falls back to the DateTime default rather than Nothing when no value has
    ''' been set.
    ''' </summary>
    Public Property LastModified As Date
    Public Property LossReason As String
    Public Property Mobile As String
    Public Property Name As String
    Public Property Number As String
    Public Property OfficeClosingTime As String
    Public Property PersonName As String
    Public Property Phone As String
    Public Property PostCode As String
    Public Property ProductGroup As String
    Public Property Reference As String
    Public Property RequiredShipperReference As Boolean
    Public Property RequireShipperDetails As Boolean
    Public Property State As String
    Public Property TaxOption As Boolean
    Public Property TaxRate As Single
    Public Property TeamID As Integer
    Public Property TS As Date
    ''' <summary>
    ''' This is the only property that is a nullable value type, so "no factor set" stays distinct
    ''' from a factor of zero.
    ''' </summary>
    Public Property VolumetricFactor As Nullable(Of Single)
    Public Property Wholesale As Boolean
End Class
