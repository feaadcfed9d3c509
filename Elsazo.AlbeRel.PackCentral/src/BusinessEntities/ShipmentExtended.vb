' Carries shipment data as a plain data contract. Every property is an auto-implemented value with
' no logic, and each one carries DataMember, so DataContractSerializer writes and reads all of
' them. The object only stores values, so any checks or conversions happen in the code that fills
' or reads it.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' No Name or Order is set, so each property's own name becomes its element name and the
    ''' serializer emits members in alphabetical order. Renaming a property therefore changes the
    ''' wire format that existing clients expect.
    ''' </summary>
    <DataContract()> _
    Public Class ShipmentExtended


        ''' <summary>
        ''' ID and AWBID are plain integers with no initial value. An object that was never filled,
        ''' or whose input lacks these elements, reads 0 for both.
        ''' </summary>
        <DataMember()> _
        Public Property ID() As Integer

        <DataMember()> _
        Public Property AWBID() As Integer

        <DataMember()> _
        Public Property DestPort() As String
        <DataMember()> _
        Public Property PackageType() As String
        <DataMember()> _
        Public Property Hazardous() As Boolean
        <DataMember()> _
        Public Property Perishable() As Boolean

        <DataMember()> _
        Public Property IssuingPlace() As String
        <DataMember()> _
        Public Property Signatory() As String
        ''' <summary>
        ''' Decimal defaults to 0 when unset or absent from the input. A missing rate therefore
        ''' reads as 0 rather than as an absent value, unlike IssueDate.
        ''' </summary>
        <DataMember()> _
        Public Property ExchangeRate() As Decimal
        <DataMember()> _
        Public Property CarriageValueAmount() As Money
        <DataMember()> _
        Public Property GoodsValueAmount() As Money
        <DataMember()> _
        Public Property WtValPPD() As Boolean
        <DataMember()> _
        Public Property OthersPPD() As Boolean
        <DataMember()> _
        Public Property IndividualContainerNo() As String
        <DataMember()> _
        Public Property SealNo() As String
        <DataMember()> _
        Public Property PONo() As String
        <DataMember()> _
        Public Property OtherChargesText() As String
        <DataMember()> _
        Public Property SpecialInstructions() As String
        <DataMember()> _
        Public Property LegalizationRequired() As Boolean
        <DataMember()> _
        Public Property InsuranceRequired() As Boolean
        <DataMember()> _
        Public Property PackingRequired() As Boolean
        <DataMember()> _
        Public Property LetterofCreditRequired() As Boolean
        <DataMember()> _
        Public Property AsAgreed() As Boolean
        <DataMember()> _
        Public Property PickupRequestEntity() As String
        <DataMember()> _
        Public Property ShippingTerm() As String
        <DataMember()> _
        Public Property PickupNo() As String
        <DataMember()> _
        Public Property Vessel() As String
        <DataMember()> _
        Public Property PreCarriageBy() As String
        <DataMember()> _
        Public Property PlaceOfReceipt() As String
        <DataMember()> _
        Public Property PlaceOfDelivery() As String
        <DataMember()> _
        Public Property MarksAndNumbers() As String
        <DataMember()> _
        Public Property Logistics() As Boolean
        <DataMember()> _
        Public Property OriginPort() As String
        <DataMember()> _
        Public Property PortOfLoading() As String
        <DataMember()> _
        Public Property PortOfDischarge() As String
        ''' <summary>
        ''' This is free text rather than a number, so nothing here limits it to digits. Code that
        ''' needs a count has to parse it.
        ''' </summary>
        <DataMember()> _
        Public Property NumberOfOriginals() As String
        ''' <summary>
        ''' It is nullable, so a missing issue date serializes as nil and reads back as Nothing
        ''' rather than DateTime.MinValue. Check HasValue before using Value.
        ''' </summary>
        <DataMember()> _
        Public Property IssueDate() As Nullable(Of DateTime)
        <DataMember()> _
        Public Property CustomsReference() As String
        <DataMember()> _
        Public Property Notes() As String
        <DataMember()> _
        Public Property AOG() As Boolean
        <DataMember()> _
        Public Property IssuingAgentSignature() As String
        <DataMember()> _
        Public Property IncoTermPlaceOfDelivery() As String
        <DataMember()> _
        Public Property SecurityStatus() As String
        <DataMember()> _
        Public Property SecurityStatusComment() As String
        <DataMember()> _
        Public Property HazardousMaterialsCodes() As String
        <DataMember()> _
        Public Property Terminated() As Boolean
        <DataMember()> _
        Public Property PurchaseOrderNumber() As String

        <DataMember()> _
        Public Property NatureOfGoods() As String
        <DataMember()> _
        Public Property OtherPPCC() As String
        <DataMember()> _
        Public Property WeightValuationPPCC() As String

        <DataMember()> _
        Public Property PackRegGuid() As Guid

    End Class

End Namespace
