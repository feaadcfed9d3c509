' Serializable result for one shipment: its identifiers, references, errors and label, given as a
' URL or as file bytes.
Imports System.Runtime.Serialization


Namespace BusinessEntities

<DataContract()>
Public Class ProcessedShipment

    ''' <summary>
    ''' Every member sets Name to its own property name, so renaming a property leaves the
    ''' serialized name unchanged.
    ''' </summary>
    <DataMember(Name:="ID")>
    Public Property ID As String

    <DataMember(Name:="Number")>
    Public Property Number As String

    <DataMember(Name:="Reference1")>
    Public Property Reference1 As String

    <DataMember(Name:="Reference2")>
    Public Property Reference2 As String

    <DataMember(Name:="Reference3")>
    Public Property Reference3 As String

    <DataMember(Name:="ForeignHAWB")>
    Public Property ForeignHAWB As String

    ''' <summary>
    ''' HasErrors is stored apart from Errors and is not derived from it, so whoever fills this
    ''' object must keep the two consistent.
    ''' </summary>
    <DataMember(Name:="HasErrors")>
    Public Property HasErrors As Boolean

    <DataMember(Name:="Errors")>
    Public Property Errors As List(Of String)

    <DataMember(Name:="LabelURL")>
    Public Property LabelURL As String

    <DataMember(Name:="LabelFileContents")>
    Public Property LabelFileContents As Byte()

    <DataMember(Name:="ProductGroup")>
    Public Property ProductGroup As String

End Class

End Namespace
