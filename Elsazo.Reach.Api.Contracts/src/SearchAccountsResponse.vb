' Account search result: an enumerable of Account plus TotalRecordsCount, alongside BaseResponse's
' error flag and notifications.
Imports System.ServiceModel

Public Class SearchAccountsResponse
    Inherits BaseResponse

    <MessageBodyMember()>
    Public Property Accounts As IEnumerable(Of Account)

    <MessageBodyMember()>
    Public Property TotalRecordsCount As Integer

End Class
