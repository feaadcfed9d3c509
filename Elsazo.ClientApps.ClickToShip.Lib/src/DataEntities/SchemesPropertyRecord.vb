' Holds one named property value with a priority and an expected result, as auto-implemented
' properties that are both DataContract members and ColumnInfo-mapped.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <DataContract>
    <TableInfo("SchemesProperties", "ID", False)>
    Public Class SchemesPropertyRecord

        <DataMember, ColumnInfo("ID")>
        Public Property ID() As Long

        ''' <summary>
        ''' ID and SchemeID are Long, so an Integer value such as a SchemeRecord ID widens into them
        ''' without loss.
        ''' </summary>
        <DataMember, ColumnInfo("SchemeID")>
        Public Property SchemeID() As Long

        <DataMember, ColumnInfo("PropertyName")>
        Public Property PropertyName() As String

        <DataMember, ColumnInfo("PropertyValue")>
        Public Property PropertyValue() As String

        <DataMember, ColumnInfo("Priority")>
        Public Property Priority() As Integer

        <DataMember, ColumnInfo("ExpectedResult")>
        Public Property ExpectedResult() As String

    End Class
End Namespace
