' Configuration element that exposes the same logger type, loaded by name, as a behavior. If that
' type cannot be loaded, BehaviorType and CreateBehavior both return Nothing.
Imports system.ServiceModel.Configuration

Public Class WcfElasticLoggerExtension
Inherits BehaviorExtensionElement

Public Overrides ReadOnly Property BehaviorType() As Type
    Get
        Return Type.GetType("Elsazo.WcfLog.WcfElasticLogger, Elsazo.WcfLog", False, True)
    End Get
End Property

Protected Overrides Function CreateBehavior() As Object
    Try
        Dim Behavior As Type = Type.GetType("Elsazo.WcfLog.WcfElasticLogger, Elsazo.WcfLog", False, True)

        If (Behavior Is Nothing) Then Return Nothing

        Return Activator.CreateInstance(Behavior)
    Catch ex As Exception
        ' Creation errors are logged and then swallowed, so configuration loading goes on.
        CoreLogger.Get(Me.GetType).Warn("CreateBehavior call failed.", ex)
        Return Nothing
    End Try
End Function

End Class
