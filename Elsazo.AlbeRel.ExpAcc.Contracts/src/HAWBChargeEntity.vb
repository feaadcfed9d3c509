' Serializable contract carrying a payment type, a charge ID, a discount, a currency and a customs
' amount.
Imports System.Runtime.Serialization

''' <summary>
''' With DataContract, only the members marked DataMember are serialized by DataContractSerializer.
''' </summary>
<DataContract()> _
Public Class HAWBChargeEntity
    <DataMember()> _
    Public Property PaymentType As PaymentTypes
    <DataMember()> _
    Public Property ChargeID As Integer
    <DataMember()> _
    Public Property ChargeDiscount As Double
    <DataMember()> _
    Public Property Currency As String
    <DataMember()> _
    Public Property CustomsAmount As Double
End Class
