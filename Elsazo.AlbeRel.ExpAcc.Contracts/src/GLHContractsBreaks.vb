' Holds one weight break of a contract, linked through LHCN_GUID, with Single weight, rate and
' step values and a LHCB_FlatRate flag.
Imports System.Runtime.Serialization

<DataContract()>
Public Class GLHContractsBreaks

    <DataMember()>
    Public Property LHCB_GUID As System.Guid
    <DataMember()>
    Public Property LHCN_GUID As System.Guid
    <DataMember()>
    Public Property LHCB_Weight As Single
    <DataMember()>
    Public Property LHCB_Rate As Single
    <DataMember()>
    Public Property LHCB_Step As Single
    <DataMember()>
    Public Property LHCB_FlatRate As Boolean

End Class
