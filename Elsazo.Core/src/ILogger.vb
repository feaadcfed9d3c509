''' <summary>
''' Logging contract with five severity levels, Debug, Info, Warn, Error and Fatal, each taking any
''' message object alone or with an exception.
''' </summary>
Public Interface ILogger
    Sub Info(ByVal Message As Object)
    Sub Info(ByVal Message As Object, ByVal Exception As Exception)
    Sub [Error](ByVal Message As Object)
    Sub [Error](ByVal Message As Object, ByVal Exception As Exception)
    Sub Warn(ByVal Message As Object)
    Sub Warn(ByVal Message As Object, ByVal Exception As Exception)
    Sub Fatal(ByVal Message As Object)
    Sub Fatal(ByVal Message As Object, ByVal Exception As Exception)
    Sub Debug(ByVal Message As Object)
    Sub Debug(ByVal Message As Object, ByVal Exception As Exception)
End Interface
