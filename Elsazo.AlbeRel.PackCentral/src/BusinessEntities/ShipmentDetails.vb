' ShipmentDetails is the serializable block that Shipment carries in Details: measurements, goods
' description, product and payment codes, money amounts and item lines. It only holds values.
' Nothing here derives one weight from another or checks the values against each other.
Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.ServiceModel.Web

Imports Elsazo.Core.DataTransfer

Namespace BusinessEntities

<DataContract()>
Public Class ShipmentDetails

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Both a single Dimensions and ListOfDimensions are carried, no code here keeps them
    ''' consistent, and both stay Nothing unless set.
    ''' </summary>
    <DataMember()>
    Public Property Dimensions As Dimensions
    <DataMember()>
    Public Property ListOfDimensions As List(Of Dimensions)

    <DataMember()>
    Public Property ActualWeight As Weight
    <DataMember()>
    Public Property ChargeableWeight As Weight
    <DataMember()>
    Public Property VolumetricWeight As Weight

    <DataMember()>
    Public Property Volume As Volume

    <DataMember()>
    Public Property DescriptionOfGoods As String
    <DataMember()>
    Public Property GoodsOriginCountry As String

    ''' <summary>
    ''' NumberOfPieces defaults to 0 and is not checked against the count of Items.
    ''' </summary>
    <DataMember()>
    Public Property NumberOfPieces As Integer
    <DataMember()>
    Public Property ProductGroup As String
    <DataMember()>
    Public Property ProductType As String
    <DataMember()>
    Public Property PaymentType As String
    <DataMember()>
    Public Property PaymentOptions As String

    ''' <summary>
    ''' Each amount is a nested Money object that stays Nothing when not supplied.
    ''' </summary>
    <DataMember()>
    Public Property CustomsValueAmount As Money
    <DataMember()>
    Public Property CashOnDeliveryAmount As Money
    <DataMember()>
    Public Property InsuranceAmount As Money
    <DataMember()>
    Public Property CashAdditionalAmount As Money
    <DataMember()>
    Public Property CashAdditionalAmountDescription As String
    <DataMember()>
    Public Property CollectAmount As Money
    <DataMember()>
    Public Property ShippingChargesAmount As Money
    <DataMember()>
    Public Property Services As String
    <DataMember()>
    Public Property Items As List(Of ShipmentItem)
    <DataMember()>
    Public Property Shipment_Type As String

End Class

End Namespace
