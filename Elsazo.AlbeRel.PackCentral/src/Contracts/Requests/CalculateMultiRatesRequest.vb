' Defines the data contract a client sends to ask for rates for several product types between one
' origin and one destination. Each member is serialized under the fixed Name and Order shown, so
' renaming a property leaves the wire format unchanged, but editing a Name or Order changes the
' contract. ExtensionData holds elements this version does not recognise, so they survive a
' read-then-write round trip.
Imports Elsazo.AlbeRel.PackCentral.Enums
Imports System.Runtime.Serialization

Namespace Contracts.Requests
''' <summary>
''' The explicit Name keeps the contract name the same even if the class is renamed.
''' </summary>
<DataContract(Name:="CalculateMultiRatesRequest")>
Public Class CalculateMultiRatesRequest
    Implements IExtensibleDataObject

#Region " Enums "

#End Region

#Region " Properties "
    <DataMember(Name:="AccountNumber", Order:=0)>
    Public Property AccountNumber As String

    <DataMember(Name:="AccountEntity", Order:=1)>
    Public Property AccountEntity As String

    <DataMember(Name:="DestinationCountryCode", Order:=2)>
    Public Property DestinationCountryCode As String

    <DataMember(Name:="DestinationCity", Order:=3)>
    Public Property DestinationCity As String

    <DataMember(Name:="DestinationZipCode", Order:=4)>
    Public Property DestinationZipCode As String

    <DataMember(Name:="DestinationState", Order:=5)>
    Public Property DestinationState As String

    <DataMember(Name:="OriginCountryCode", Order:=6)>
    Public Property OriginCountryCode As String

    <DataMember(Name:="OriginCity", Order:=7)>
    Public Property OriginCity As String

    <DataMember(Name:="OriginState", Order:=8)>
    Public Property OriginState As String

    <DataMember(Name:="OriginZipCode", Order:=9)>
    Public Property OriginZipCode As String

    ''' <summary>
    ''' With DataContractSerializer, an enum value that is not defined in the receiver's enum fails
    ''' deserialization, unlike the free-form string members.
    ''' </summary>
    <DataMember(Name:="PaymentType", Order:=10)>
    Public Property PaymentType As PaymentTypeEnum

    <DataMember(Name:="ProductGroup", Order:=11)>
    Public Property ProductGroup As ProductGroupEnum

    <DataMember(Name:="ProductTypes", Order:=12)>
    Public Property ProductTypes As String()

    ''' <summary>
    ''' When the element is absent, a Double member deserializes to 0, so a missing weight cannot be
    ''' told apart from a zero weight.
    ''' </summary>
    <DataMember(Name:="Weight", Order:=13)>
    Public Property Weight As Double

    <DataMember(Name:="WeightUnit", Order:=14)>
    Public Property WeightUnit As String

    ''' <summary>
    ''' Services is an unvalidated string; any list format inside it is set by the caller.
    ''' </summary>
    <DataMember(Name:="Services", Order:=15)>
    Public Property Services As String
    ' string is used instead of WeightUnitEnum for unknown value flexibility

    <DataMember(Name:="CODValue", Order:=16)>
    Public Property CODValue As Double

    ''' <summary>
    ''' The currency is sent separately from CODValue; this type does not check that a currency is
    ''' given when the value is non-zero.
    ''' </summary>
    <DataMember(Name:="CODCurrency", Order:=17)>
    Public Property CODCurrency As String

    <DataMember(Name:="InsuranceValue", Order:=18)>
    Public Property InsuranceValue As Double

    <DataMember(Name:="InsuranceCurrency", Order:=19)>
    Public Property InsuranceCurrency As String

    <DataMember(Name:="CollectValue", Order:=20)>
    Public Property CollectValue As Double

    <DataMember(Name:="CollectCurrency", Order:=21)>
    Public Property CollectCurrency As String

    <DataMember(Name:="CustomsValue", Order:=22)>
    Public Property CustomsValue As Double

    <DataMember(Name:="CustomsCurrency", Order:=23)>
    Public Property CustomsCurrency As String

    ''' <summary>
    ''' This property is not a DataMember. The serializer fills it with unmapped elements on read
    ''' and writes them back on write.
    ''' </summary>
    Public Property ExtensionData As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData

#End Region


End Class
End Namespace
