' Abstract base for the response contracts: each derived response gets a HasErrors flag and a list
' of Notification entries.
Imports System.Runtime.Serialization

<DataContract()>
Public MustInherit Class BaseResponse

    <DataMember()>
    Public Property HasErrors As Boolean

    <DataMember()>
    Public Property Notifications As List(Of Notification)

End Class
