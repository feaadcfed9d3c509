' Response carrying an AccountActivityRequest payload alongside the error flag and notifications
' inherited from BaseResponse.
Imports System.Runtime.Serialization

<DataContract()>
Public Class AccountActivityResponse
    Inherits BaseResponse

    <DataMember()>
    Public Property AccountActivity As AccountActivityRequest
End Class
