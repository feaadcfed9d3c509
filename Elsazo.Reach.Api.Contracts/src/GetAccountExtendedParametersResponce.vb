' Response wrapping a list of AccountExtendedParameters as a message body member, without
' inheriting BaseResponse.
Imports System.ServiceModel


Public Class GetAccountExtendedParametersResponce

    <MessageBodyMember()>
    Public Property AccountExtendedParameters As List(Of AccountExtendedParameters)
End Class
