' Customer response that adds customer details and a list of CustomerAddress entries to
' BaseResponse's error flag and notifications.
Imports System.ServiceModel


Public Class GetCustomerResponse
    Inherits BaseResponse

    <MessageBodyMember()>
    Public Property CustomerDetails As CustomerDetails
    <MessageBodyMember()>
    Public Property Addresses As List(Of CustomerAddress)

End Class
