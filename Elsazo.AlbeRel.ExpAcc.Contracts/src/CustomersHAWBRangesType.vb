' Serializable data contract pairing an integer ID with a name.
Imports System.Runtime.Serialization

<DataContract()>
Public Class CustomersHAWBRangesType

    <DataMember()>
    Public Property ID() As Integer

    <DataMember()>
    Public Property Name() As String

End Class
