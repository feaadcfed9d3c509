' Shipment and ShipmentAdditionalField are data contracts for a shipment record: references,
' parties, dates, instructions, nested details, attachments, status and extra category/code/value
' entries held in AdditionalFields. No member computes or validates anything. Because the
' constructor initializes nothing, every reference-typed and list member stays Nothing until a
' caller or the DataContractSerializer sets it.
Imports System
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.ServiceModel.Web

Imports Elsazo.Core.DataTransfer
Imports Elsazo.AlbeRel.PackCentral.Enums

Namespace BusinessEntities

''' <summary>
''' Only members marked DataMember are serialized, and each property name is its wire name, so
''' renaming one (including AccountingInstrcutions) changes the contract seen by existing clients.
''' </summary>
<DataContract()>
Public Class Shipment
   
    <DataMember()>
    Public Property Reference1 As String
    <DataMember()>
    Public Property Reference2 As String
    <DataMember()>
    Public Property Reference3 As String
   
    Public Sub New()
    End Sub

    <DataMember()>
    Public Property Shipper As Party
    <DataMember()>
    Public Property Recipient As Party
    <DataMember()>
    Public Property ThirdParty As Party

    ''' <summary>
    ''' DateTime is a value type, so an unset date arrives as DateTime.MinValue rather than Nothing.
    ''' </summary>
    <DataMember()>
    Public Property ShippingDateTime As DateTime
    <DataMember()>
    Public Property DueDate As DateTime

    <DataMember()>
    Public Property Comments As String
    <DataMember()>
    Public Property PickupLocation As String
    <DataMember()>
    Public Property OperationsInstructions As String
    <DataMember()>
    Public Property AccountingInstrcutions As String

    <DataMember()>
    Public Property Details As ShipmentDetails
    <DataMember()>
    Public Property Attachments As List(Of Attachment)

    <DataMember()>
    Public Property ForeignHAWB As String
    ''' <summary>
    ''' TransportType is a bare Integer, unlike Status, so no set of allowed values is enforced
    ''' here.
    ''' </summary>
    <DataMember()>
    Public Property TransportType As Integer
    <DataMember()>
    Public Property PickupGUID As String

    <DataMember()>
    Public Property PickupID As Integer
    <DataMember()>
    Public Property ExtendedInformation As ShipmentExtended

    <DataMember()>
    Public Property Status As ShipmentStatusEnum
    <DataMember()>
    Public Property Number As String
    <DataMember()>
    Public Property ID As Integer

    <DataMember()>
    Public Property SendCommercialInvoice As Boolean
    <DataMember()>
    Public Property CalculateShippingCharges As Boolean
    <DataMember()>
    Public Property IgnoreAllValidationSteps As Boolean
    <DataMember()>
    Public Property SRNNumber As String
    <DataMember()>
    Public Property ScheduledDelivery As ScheduledDelivery
    <DataMember()>
    Public Property AdditionalFields As List(Of ShipmentAdditionalField)

End Class

<DataContract()>
Public Class ShipmentAdditionalField
    <DataMember()>
    Public Property CategoryName As String
    <DataMember()>
    Public Property Code As String
    <DataMember()>
    Public Property Value As String

End Class

End Namespace
