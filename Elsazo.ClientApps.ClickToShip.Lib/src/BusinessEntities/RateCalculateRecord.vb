' Flat data contract describing one rate calculation. It holds the account, origin and destination
' address parts, product and weight inputs, and amount/currency pairs for the charge, cash on
' delivery and insurance. Every property is marked as a DataMember, so the whole record crosses
' the serialization boundary as one unit.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' Under DataContract, only DataMember-marked properties are serialized, so a new property
    ''' needs the attribute to travel with the record.
    ''' </summary>
    <DataContract()>
    Public Class RateCalculateRecord
        <DataMember()>
        Public Property AccountNumber As String
        <DataMember()>
        Public Property DestEntity As String
        <DataMember()>
        Public Property DestCountryCode As String
        <DataMember()>
        Public Property DestCity As String
        <DataMember()>
        Public Property ChargeCode As String
        <DataMember()>
        Public Property DestZipCode As String
        <DataMember()>
        Public Property DestState As String
        <DataMember()>
        Public Property OriginEntity As String
        <DataMember()>
        Public Property OriginCity As String
        <DataMember()>
        Public Property OriginCountry As String
        <DataMember()>
        Public Property OriginState As String
        <DataMember()>
        Public Property OriginZipCode As String
        <DataMember()>
        Public Property ProductType As String
        ''' <summary>
        ''' Weight is a bare Single; its unit lives only in WeightUnit as free text, so the two must
        ''' be set together.
        ''' </summary>
        <DataMember()>
        Public Property Weight As Single
        <DataMember()>
        Public Property WeightUnit As String
        ''' <summary>
        ''' Date is a value type, so an unset PickupDate is Date.MinValue rather than Nothing.
        ''' </summary>
        <DataMember()>
        Public Property PickupDate As Date
        <DataMember()>
        Public Property ProductGroup As String
        ''' <summary>
        ''' Each amount is a Double paired with a separate currency string, and nothing here checks
        ''' that the two agree.
        ''' </summary>
        <DataMember()>
        Public Property Amount As Double
        <DataMember()>
        Public Property Currency As String
        <DataMember()>
        Public Property UsedAccountRate As String
        <DataMember()>
        Public Property RegistrationEntity As String
        <DataMember()>
        Public Property Services As String
        ''' <summary>
        ''' COD and insurance follow the same Double-plus-currency-string pattern as Amount.
        ''' </summary>
        <DataMember()>
        Public Property CODAmount As Double
        <DataMember()>
        Public Property CODCurrency As String
        <DataMember()>
        Public Property InsuranceAmount As Double
        <DataMember()>
        Public Property InsuranceCurrency As String

    End Class
End Namespace
