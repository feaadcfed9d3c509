' Pickup status exchanged through data contracts: Draft is 1 and Complete is 2.
#Region " Imports "

Imports System.Runtime.Serialization

#End Region

Namespace Enums

    <DataContract()>
    Public Enum PickupStatusEnum

        <EnumMember()>
        Draft = 1
        <EnumMember()>
        Complete = 2
    End Enum

End Namespace
