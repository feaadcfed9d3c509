''' <summary>
''' Shared entry to CoreLogger for callers that log on behalf of an object.
''' </summary>
Public NotInheritable Class Logging

    Public Shared Sub Debug(ByVal Sender As Object, ByVal Message As Object)
        CoreLogger.Get(Sender.GetType()).Debug(Message)
    End Sub

End Class
