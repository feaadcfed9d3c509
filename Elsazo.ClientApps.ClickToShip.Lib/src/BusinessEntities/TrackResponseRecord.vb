' One tracking result for a waybill, serialized as a data contract: the waybill number and
' reference, the ship date, the shipment status, the latest update's comment, place and time, and
' the piece count.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract()>
    Public Class TrackResponseRecord

        <DataMember>
        Public Property WaybillNo() As String

        <DataMember>
        Public Property WaybillRef() As String

        ''' <summary>
        ''' An unset date keeps its default of DateTime.MinValue.
        ''' </summary>
        <DataMember>
        Public Property ShipDate() As DateTime

        <DataMember>
        Public Property ShipmentStatus() As String

        <DataMember>
        Public Property UpdateComment() As String

        <DataMember>
        Public Property UpdateLocation() As String

        <DataMember>
        Public Property UpdateDateTime() As DateTime

        <DataMember>
        Public Property Pieces() As Integer

    End Class

End Namespace
