' Adds an instance of a logger type, loaded by name, as a dispatch message inspector on every
' endpoint of the service when the host applies its behaviors. If that type cannot be loaded,
' nothing is added and the method returns before logging anything. Any failure during setup is
' logged as a warning rather than stopping the host.
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel
Imports System.Collections.ObjectModel
Imports System.ServiceModel.Channels

Public Class WcfCallLoggingBehavior
    Implements IServiceBehavior
    Public Sub AddBindingParameters(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase, _
                                    endpoints As Collection(Of ServiceEndpoint), _
                                    bindingParameters As BindingParameterCollection) _
        Implements IServiceBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase) _
        Implements IServiceBehavior.ApplyDispatchBehavior
        Dim logger As ILogger = CoreLogger.Get(Me.GetType)

        Try
            ' With throwOnError set to False, GetType returns Nothing when the assembly or type is
            ' missing; ignoreCase set to True matches the name regardless of case.
            Dim elasticLoggerType As Type = Type.GetType("Elsazo.WcfLog.WcfElasticLogger, Elsazo.WcfLog", False, True)

            If (elasticLoggerType Is Nothing) Then Return

            For Each channelDispatcherBase As ChannelDispatcher In serviceHostBase.ChannelDispatchers

                For Each endpointDispatcher As EndpointDispatcher In channelDispatcherBase.Endpoints

                    ' Each endpoint gets its own new instance. The cast throws if the type is not
                    ' an IDispatchMessageInspector, and the Catch below turns that into a warning.
                    endpointDispatcher.DispatchRuntime. _
                    MessageInspectors.Add(DirectCast(Activator.CreateInstance(elasticLoggerType),
                                                      IDispatchMessageInspector))

                Next
            Next

            logger.Debug("Successfully applied WcfCallLoggingBehavior for: " & serviceDescription.Name)
        Catch ex As Exception
            logger.Warn("ApplyDispatchBehavior call failed.", ex)
        End Try
    End Sub

    Public Sub Validate(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase) _
        Implements IServiceBehavior.Validate

    End Sub
End Class
