' Error handler placed on every channel dispatcher of a service. ProvideFault records, for each
' exception, a logger named after the request's To address and an ActionLog holding the SOAP
' action and the current CallContext. HandleError later writes that record as a warning together
' with the exception. The weak table links the record to the exception object without keeping the
' exception alive. The fault message is never changed, and HandleError returns False.
Imports System
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Description
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Collections.ObjectModel

Public Class WcfExceptionLogging
    Implements IErrorHandler, IServiceBehavior

    ''' <summary>
    ''' The logger and action that ProvideFault captured for each error, read by HandleError, which
    ''' Mono hands the error wrapped in a TargetInvocationException.
    ''' </summary>
    Private ReadOnly _captured As New Runtime.CompilerServices.ConditionalWeakTable(Of Exception, Tuple(Of ILogger, ActionLog))

    Public Function HandleError([error] As Exception) As Boolean Implements IErrorHandler.HandleError
        Dim captured As Tuple(Of ILogger, ActionLog) = Nothing
        ' Looks up the exception itself first, then its direct inner exception; an error that
        ' ProvideFault never recorded is not logged.
        If _captured.TryGetValue([error], captured) OrElse ([error].InnerException IsNot Nothing AndAlso _captured.TryGetValue([error].InnerException, captured)) Then
            captured.Item1.Warn(captured.Item2, [error])
        End If
        Return False
    End Function

    Public Sub ProvideFault(ByVal [error] As Exception, ByVal version As MessageVersion, ByRef fault As Message) _
               Implements IErrorHandler.ProvideFault

        Try
            Dim current As OperationContext = OperationContext.Current

            ' The logger is named after the To address when one is available; otherwise it is
            ' named after this type.
            Dim logger As ILogger = CoreLogger.Get(If(current Is Nothing OrElse current.IncomingMessageHeaders Is Nothing OrElse
                                        current.IncomingMessageHeaders.To Is Nothing, Me.[GetType](),
                                    current.IncomingMessageHeaders.To.AbsoluteUri))
            Dim action = New ActionLog("Wcf", CallContext.Current)

            If current IsNot Nothing AndAlso current.IncomingMessageHeaders IsNot Nothing Then
                action.ActionName = current.IncomingMessageHeaders.Action
            End If
            ' ConditionalWeakTable.Add throws if the same exception is already recorded. The empty
            ' Catch drops that and any other failure, so recording never affects the fault.
            _captured.Add([error], Tuple.Create(logger, action))

        Catch ex As Exception

        End Try


    End Sub

    Public Sub AddBindingParameters(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase, _
                                    endpoints As Collection(Of ServiceEndpoint), bindingParameters As BindingParameterCollection) _
        Implements IServiceBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase) _
        Implements IServiceBehavior.ApplyDispatchBehavior
        ' A single new handler instance is added to every channel dispatcher, so they all share
        ' one table.
        Dim dispatcher = New WcfExceptionLogging()

        For Each channelDispatcherBase As ChannelDispatcher In serviceHostBase.ChannelDispatchers
            channelDispatcherBase.ErrorHandlers.Add(dispatcher)
        Next
    End Sub

    Public Sub Validate(serviceDescription As ServiceDescription, serviceHostBase As ServiceHostBase) _
        Implements IServiceBehavior.Validate

    End Sub
End Class
