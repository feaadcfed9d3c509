' Serializable delivery preferences: the date is nullable so it can stay unset, and time frame and
' time remain unparsed strings.
Imports System.Runtime.Serialization

Namespace BusinessEntities

<DataContract()>
Public Class ScheduledDelivery

    <DataMember()>
    Public Property PreferredDeliveryDate As Nullable(Of Date)

    <DataMember()>
    Public Property PreferredDeliveryTimeFrame As String

    <DataMember()>
    Public Property PreferredDeliveryTime As String

End Class

End Namespace
