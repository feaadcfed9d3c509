' Exception type carrying only a message, which is passed straight to Exception.
Namespace Exceptions
Public Class OutboundEmailClientException
    Inherits Exception
    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub
End Class
End Namespace
