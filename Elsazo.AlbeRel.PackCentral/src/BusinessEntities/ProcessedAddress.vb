' Result of checking an address: the errors found, as notifications, and the alternative addresses
' suggested.
Imports System.Runtime.Serialization
Imports Elsazo.AlbeRel.PackCentral.Contracts

Namespace BusinessEntities

<DataContract()>
Public Class ProcessedAddress

    <DataMember()>
    Public Property Errors As List(Of Notification)

    <DataMember()>
    Public Property SuggestedAddresses As List(Of Address)

End Class

End Namespace
