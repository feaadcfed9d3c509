' Holds a product's waybill span as Long FromWaybill and ToWaybill values, the CurrentWaybill
' reached, an optional LastUsed date and a Ts date. It only stores these values and does not check
' how the numbers are ordered.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

<DataContract, TableInfo("WaybillsRanges", "ID", True)>
Public Class WaybillRangeRecord
  <DataMember()> Public Property Product As String
  <DataMember()> Public Property FromWaybill As Long
  <DataMember()> Public Property ToWaybill As Long
  <DataMember()> Public Property CurrentWaybill As Long
  <DataMember()> Public Property LastUsed As Date?
  <DataMember()> Public Property Ts As Date


  <DataMember()>
  Public Property ID As Integer
End Class

End Namespace
