' Serializable result for one pickup: its identifiers and references, any error strings, and the
' outcome of each shipment.
Imports System.Runtime.Serialization


Namespace BusinessEntities

<DataContract()>
Public Class ProcessedPickup

    ''' <summary>
    ''' ID is text and GUID is a separate Guid, and the two are set independently.
    ''' </summary>
    <DataMember()>
    Public Property ID As String

    <DataMember()>
    Public Property Reference As String

    <DataMember()>
    Public Property GUID As Guid


    <DataMember()>
    Public Property Reference1 As String

    <DataMember()>
    Public Property Reference2 As String

    <DataMember()>
    Public Property Errors As List(Of String)

    <DataMember()>
    Public Property ProcessedShipments As List(Of ProcessedShipment)

End Class

End Namespace
