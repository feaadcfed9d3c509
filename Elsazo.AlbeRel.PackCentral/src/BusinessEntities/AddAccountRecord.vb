Imports System.Runtime.Serialization

Namespace BusinessEntities

''' <summary>
''' What AddAccount sends (CountryCode) and gets back (the entity and the account's settings).
''' </summary>
<DataContract()>
Public Class AddAccountRecord
    <DataMember()>
    Public Property CountryCode As String
    <DataMember()>
    Public Property Entity As String
    <DataMember()>
    Public Property DOM_ARCC As Boolean
    <DataMember()>
    Public Property EXP_ARCC As Boolean
    <DataMember()>
    Public Property DOM_ASCC As Boolean
    <DataMember()>
    Public Property EXP_ASCC As Boolean
    <DataMember()>
    Public Property DOM_ThrdParty As Boolean
    <DataMember()>
    Public Property EXP_ThrdParty As Boolean
End Class

End Namespace
