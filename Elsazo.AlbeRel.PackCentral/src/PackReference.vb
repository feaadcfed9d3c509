' Defines a reference record for WCF transfer; only its DataMember properties are serialized.
' ModifiedDate is nullable so it may be absent, while CreatedDate always carries a value,
' DateTime.MinValue if never set.
Imports System.Runtime.Serialization

<DataContract()>
Public Class PackReference

    <DataMember()>
    Public Property ID As Integer

    <DataMember()>
    Public Property CRMCustomerID As Integer

    <DataMember()>
    Public Property ReferenceType As String

    <DataMember()>
    Public Property Reference As String

    <DataMember()>
    Public Property ReferenceDesc As String

    <DataMember()>
    Public Property CreatedBy As String

    <DataMember()>
    Public Property CreatedDate As DateTime

    <DataMember()>
    Public Property ModifiedBy As String

    <DataMember()>
    Public Property ModifiedDate As Nullable(Of DateTime)

    <DataMember()>
    Public Property Deleted() As Boolean

    
End Class
