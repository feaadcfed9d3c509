' Response returning an integer LeadID alongside BaseResponse's error flag and notifications.
Imports System.Runtime.Serialization

<DataContract()>
Public Class LeadResponse
    Inherits BaseResponse

    <DataMember()>
    Public Property LeadID As Integer

End Class
