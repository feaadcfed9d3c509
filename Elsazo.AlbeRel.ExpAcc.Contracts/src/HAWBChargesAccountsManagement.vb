' Plain data holder for an account record tied to an entity: account number and ID, a type, five
' free reference strings, and creator and timestamp fields. The class has no DataContract
' attribute, so DataContractSerializer treats it as a plain type and serializes every public
' read/write property.
Imports System.Runtime.Serialization

Public Class HAWBChargesAccountsManagement

    <DataMember()>
    Public Property ID() As Integer

    <DataMember()>
    Public Property Entity() As String

    <DataMember()>
    Public Property AccountNumber() As String

    <DataMember()>
    Public Property AccountID() As Integer

    <DataMember()>
    Public Property Type() As String

    <DataMember()>
    Public Property Reference1() As String

    <DataMember()>
    Public Property Reference2() As String

    <DataMember()>
    Public Property Reference3() As String

    <DataMember()>
    Public Property Reference4() As String

    <DataMember()>
    Public Property Reference5() As String

    <DataMember()>
    Public Property CreatedBy() As String

    <DataMember()>
    Public Property TS() As DateTime


End Class
