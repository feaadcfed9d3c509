' Holds one manifest row. Only ID, Name and TS carry DataMember, so data contract serialization
' skips IsManifestToFile.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<DataContract()>
<TableInfo("Manifests", "ID", True)>
Public Class ManifestRecord

    <DataMember()> Public Property ID As Integer
    <DataMember()> Public Property Name As String
    <DataMember()> Public Property TS As DateTime

    Public Property IsManifestToFile As Boolean


End Class
End Namespace
