' Response carrying a list of EUCustomer entries plus BaseResponse's error flag and notifications.
Imports System.ServiceModel

Public Class SearchECustomEUCustomersResponce
    Inherits BaseResponse

    <MessageBodyMember()>
    Public Property EUCustomeres As List(Of EUCustomer)
End Class
