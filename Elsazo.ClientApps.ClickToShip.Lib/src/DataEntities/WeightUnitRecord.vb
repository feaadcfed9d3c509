' Holds one row of the WeightUnits table, keyed by the string UnitName; both of its properties are
' serialized.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<DataContract>
<TableInfo("WeightUnits", "UnitName", False)>
Public Class WeightUnitRecord
    <DataMember()>
    <ColumnInfo("UnitName")>
    Public Property UnitName As String
    <DataMember()>
    Public Property VolumeUnit As String
End Class
End Namespace
