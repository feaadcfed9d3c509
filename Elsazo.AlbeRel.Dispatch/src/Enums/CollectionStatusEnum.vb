' Collection statuses as a data contract; each member has an explicit number, which JSON
' serialization sends, so existing members must keep their values.
Imports System.Runtime.Serialization

Namespace Enums
    <DataContract()>
    Public Enum CollectionStatusEnum
        <EnumMember()>
        Draft = 0
        <EnumMember()>
        UnAssigned = 1
        <EnumMember()>
        Assigned = 2
        <EnumMember()>
        Relayed = 3
        <EnumMember()>
        Completed = 4
        <EnumMember()>
        Cancelled = 5
        <EnumMember()>
        PendingDetails = 6
        <EnumMember()>
        Planned = 7
        <EnumMember()>
        Onhold = 8
        <EnumMember()>
        Schedulable = 9
    End Enum
End Namespace
