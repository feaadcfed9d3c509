Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels
Imports System.Runtime.Serialization

''' <summary>Generic ErrorHandler which translates all exceptions thrown by a service (unless they are already FaultExceptions) 
''' into a fault carrying the exception serialized with the NetDataContractSerializer.  This makes the actual exception details 
''' available to .NET clients.  Note this should only be used when in control of the client as the serialized exception is 
''' .NET specific.  So, do not use when publicly exposing a service which can be used by non .NET clients.</summary>
Public Class ExceptionMarshallingErrorHandler
    Implements IErrorHandler

#Region " Constructors "

    Public Sub New()
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' True tells WCF the error was handled, so it need not abort the session and instance context.
    ''' FaultExceptions keep the default handling.
    ''' </summary>
    Public Function HandleError(ByVal [error] As System.Exception) As Boolean Implements System.ServiceModel.Dispatcher.IErrorHandler.HandleError
        If TypeOf [error] Is System.ServiceModel.FaultException Then
            Return False    'Already a FaultException, skip further processing.
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' When the exception is a FaultException, fault is left untouched so WCF sends the fault it
    ''' already has.
    ''' </summary>
    Public Sub ProvideFault(ByVal [error] As System.Exception, ByVal version As System.ServiceModel.Channels.MessageVersion, ByRef fault As System.ServiceModel.Channels.Message) Implements System.ServiceModel.Dispatcher.IErrorHandler.ProvideFault

        'Only process when the exception is not already a FaultException.

        If Not TypeOf [error] Is System.ServiceModel.FaultException Then

            'Create a generic fault so the actual exception details (type, message, 
            'stack trace, etc.) are available to a .NET client.  Note that this should only 
            'be used when in control of the client.
            Dim messageFault As System.ServiceModel.Channels.MessageFault = _
                System.ServiceModel.Channels.MessageFault.CreateFault(New System.ServiceModel.FaultCode("Sender"), _
                                                                      New System.ServiceModel.FaultReason([error].Message), _
                                                                      [error], _
                                                                      New NetDataContractSerializer())

            ' The detail is written with NetDataContractSerializer. The exception type must be
            ' serializable, and the client must use the same serializer to read it back.
            fault = System.ServiceModel.Channels.Message.CreateMessage(version, messageFault, Nothing)

        End If

    End Sub

#End Region

End Class
