' Holds one service row with its product group, code, name and three combination-rule strings, all
' serialized as data members.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<DataContract()>
<TableInfo("Services", "ID", True)>
Public Class ServiceRecord
    <DataMember()> Public Property Product_Group As String
    <DataMember()> Public Property Service As String
    <DataMember()> Public Property ServiceName As String
    ''' <summary>
    ''' The three combination rules are held as plain strings, not lists.
    ''' </summary>
    <DataMember()> Public Property CanBeCombinedWith As String
    <DataMember()> Public Property CannotbeCombinedWSrv As String
    <DataMember()> Public Property CannotbeCombinedWProd As String
    <DataMember()> Public Property ID As Integer
End Class
End Namespace
