' Holds one row of the Users table. DataContract is on the class and DataMember is on every
' property, so a DataContractSerializer writes all seven properties.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<DataContract>
<TableInfo("Users", "ID", True)>
Public Class UserRecord
    <DataMember()>
    Public Property User_Name As String
    <DataMember()>
    Public Property Password As String
    <DataMember()>
    Public Property Active As Boolean
    <DataMember()>
    Public Property User_Login As String
    <DataMember()>
    Public Property ID As Integer
    <DataMember()>
    Public Property Group_ID As Integer
    <DataMember()>
    Public Property IsSystemUser As Boolean
End Class
End Namespace
