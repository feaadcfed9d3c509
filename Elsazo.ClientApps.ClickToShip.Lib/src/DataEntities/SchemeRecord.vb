' Describes a scheme as auto-implemented properties, each marked DataMember for DataContract
' serialization and ColumnInfo with a string equal to the property name. The class has no
' behaviour: FormatRegex is raw text that is not compiled or checked here, so an invalid pattern
' fails only where it is used. Origins, ProductGroups and UpdateEntities are single strings the
' class never splits.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
    <DataContract>
    <TableInfo("Schemes", "ID", False)>
    Public Class SchemeRecord
        <DataMember, ColumnInfo("ID")>
        Public Property ID() As Integer

        <DataMember, ColumnInfo("SchemeName")>
        Public Property SchemeName() As String

        <DataMember, ColumnInfo("SchemeDescription")>
        Public Property SchemeDescription() As String

        <DataMember, ColumnInfo("Active")>
        Public Property Active() As Boolean

        ''' <summary>
        ''' Priority is a plain Integer; the class imposes no ordering or uniqueness on it.
        ''' </summary>
        <DataMember, ColumnInfo("Priority")>
        Public Property Priority() As Integer

        <DataMember, ColumnInfo("Origins")>
        Public Property Origins() As String

        <DataMember, ColumnInfo("ProductGroups")>
        Public Property ProductGroups() As String

        <DataMember, ColumnInfo("FormatRegex")>
        Public Property FormatRegex() As String

        <DataMember, ColumnInfo("TS")>
        Public Property TS() As DateTime

        <DataMember, ColumnInfo("UpdateEntities")>
        Public Property UpdateEntities() As String

        <DataMember, ColumnInfo("Type")>
        Public Property Type() As String

    End Class
End Namespace
