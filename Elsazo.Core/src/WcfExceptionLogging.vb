Imports System
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Description
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Collections.ObjectModel

''' <summary>
''' WCF calls ProvideFault on the request thread before HandleError. The logger and action are
''' captured there because HandleError may run later, after OperationContext.Current is gone.
''' </summary>
Public Class WcfExceptionLogging
    Implements IErrorHandler, IServiceBehavior

    ''' <summary>
    ''' Set by ProvideFault and read by HandleError.
    ''' </summary>
    Private _logger As ILogger
    Private _action As ActionLog

    Public Function HandleError([error] As Exception) As Boolean Implements IErrorHandler.HandleError
        If _logger IsNot Nothing AndAlso _action IsNot Nothing Then
            _logger.Warn(_action, [error])
        End If
        ' False keeps WCF's default session handling; this handler only logs.
        Return False
    End Function

    Public Sub ProvideFault(ByVal [error] As Exception, ByVal version As MessageVersion, ByRef fault As Message) _
               Implements IErrorHandler.ProvideFault

        Try
            Dim current As OperationContext = OperationContext.Current

            ' The logger is named after the target address URI when one is present, otherwise
            ' after this type.
            _logger = CoreLogger.Get(If(current Is Nothing OrElse current.IncomingMessageHeaders Is Nothing OrElse
                                        current.IncomingMessageHeaders.To Is Nothing, Me.[GetType](),
                                    current.IncomingMessageHeaders.To.AbsoluteUri))
            _action = New ActionLog("Wcf", CallContext.Current)

            If current IsNot Nothing AndAlso current.IncomingMessageHeaders IsNot Nothing Then
                _action.ActionName = current.IncomingMessageHeaders.Action
            End If

        Catch ex As Exception

        End Try


    End Sub

    Public Sub AddBindingParameters(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase, _
                                    endpoints As Collection(Of ServiceEndpoint), bindingParameters As BindingParameterCollection) _
        Implements IServiceBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase) _
        Implements IServiceBehavior.ApplyDispatchBehavior
        ' One new instance, not Me, is shared by every channel dispatcher.
        Dim dispatcher = New WcfExceptionLogging()

        For Each channelDispatcherBase As ChannelDispatcher In serviceHostBase.ChannelDispatchers
            channelDispatcherBase.ErrorHandlers.Add(dispatcher)
        Next
    End Sub

    Public Sub Validate(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase) _
        Implements IServiceBehavior.Validate

    End Sub
End Class
