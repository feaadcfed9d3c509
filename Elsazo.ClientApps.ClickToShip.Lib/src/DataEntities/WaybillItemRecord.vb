' Holds one waybill line item for data contract serialization only; unlike the other records, it
' has no TableInfo attribute.
Imports System.Runtime.Serialization

Namespace DataEntities
<DataContract()>
Public Class WaybillItemRecord
    <DataMember()> Public Property Description As String
    <DataMember()> Public Property Quantity As Integer
    <DataMember()> Public Property UnitType As String
    ''' <summary>
    ''' UnitPrice is text, not a number.
    ''' </summary>
    <DataMember()> Public Property UnitPrice As String
    <DataMember()> Public Property ManufacturingCountry As String
    <DataMember()> Public Property HsCode As String
    <DataMember()> Public Property Reference As String
End Class
End Namespace
