' Serializable reply to a delivery scheduling request, carrying an integer id and notifications.
Imports System.Runtime.Serialization
Imports Elsazo.AlbeRel.PackCentral.Contracts

Namespace BusinessEntities

<DataContract()>
Public Class ScheduledDeliveryResponse

    <DataMember(Name:="Id")>
    Public Property Id As Int32

    ''' <summary>
    ''' Not computed from Notifications, so set it to match the list.
    ''' </summary>
    <DataMember(Name:="HasNotifications")>
    Public Property HasNotifications As Boolean

    <DataMember(Name:="Notifications")>
    Public Property Notifications As List(Of Notification)

End Class

End Namespace
