Imports System.Runtime.Serialization

Namespace Contracts
    ''' <summary>
    ''' Collection Additional Address Reschedule Information record
    ''' </summary>
    <DataContract>
    Public Class CollectionAdditionalAddressRescheduleInformationRecord
        ''' <summary>
        ''' Under DataContract only members marked DataMember are serialized, so a new property
        ''' without it is left out.
        ''' </summary>
        <DataMember>
        Public Property ID As Integer


        ''' <summary>
        ''' Delivery date
        ''' </summary>

        <DataMember>
        Public Property DeliveryDate As DateTime

        ''' <summary>
        ''' Earliest time
        ''' </summary>
        <DataMember>
        Public Property EarliestTime As DateTime
    End Class
End Namespace
