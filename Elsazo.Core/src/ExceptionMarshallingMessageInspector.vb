Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels
Imports System.IO
Imports System.Xml
Imports System.Runtime.Serialization

''' <summary>
''' Client message inspector which unpacks a fault and throws it in the client
''' </summary>
Public Class ExceptionMarshallingMessageInspector
    Implements IClientMessageInspector

#Region "Implementations"

    Public Sub AfterReceiveReply(ByRef reply As System.ServiceModel.Channels.Message, correlationState As Object) Implements System.ServiceModel.Dispatcher.IClientMessageInspector.AfterReceiveReply
        If reply.IsFault Then
            ' Fault messages can only be read once. Create a buffer to enable multiple reads
            Dim buffer = reply.CreateBufferedCopy(Int32.MaxValue)
            Dim faultMessage = buffer.CreateMessage()

            ' Return a copy of the original message
            reply = buffer.CreateMessage()

            Dim e = DirectCast(ReadFaultDetail(faultMessage), Exception)
            If e Is Nothing Then
                ' If we didn't get an exception, the copy goes on and WCF raises the fault itself
                Return
            Else
                Throw e
            End If
        End If
    End Sub

    Public Function BeforeSendRequest(ByRef request As System.ServiceModel.Channels.Message, channel As System.ServiceModel.IClientChannel) As Object Implements System.ServiceModel.Dispatcher.IClientMessageInspector.BeforeSendRequest
        Return Nothing
    End Function

#End Region

#Region "Helper Functions"

    Private Shared Function ReadFaultDetail(reply As System.ServiceModel.Channels.Message) As Object
        Try
            Using reader = reply.GetReaderAtBodyContents()
                While reader.Read()
                    If reader.NodeType = XmlNodeType.Element And String.Compare(reader.LocalName, "Detail", True) = 0 Then
                        Exit While
                    End If
                End While

                ' A fault without a 'Detail' node (a plain FaultException) carries no exception
                If reader.NodeType <> XmlNodeType.Element Or String.Compare(reader.LocalName, "Detail", True) <> 0 Then
                    Return Nothing
                End If

                ' Move to the fault data and read using the NDC serializer
                If Not reader.Read Then Return Nothing
                Return (New NetDataContractSerializer() With {.Binder = New ExceptionTypeBinder()}).ReadObject(reader)
            End Using

        Catch ex As FileNotFoundException
            ' Test environments may throw this if there is a different
            ' version of the exception in a GAC'd assembly
            Throw New InaccessibleExceptionTypeException
        End Try
    End Function

    ''' <summary>
    ''' Limits fault detail contents to exception types and the simple values they carry
    ''' </summary>
    Private NotInheritable Class ExceptionTypeBinder
        Inherits SerializationBinder

        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            ' The serializer writes "0" as the assembly of mscorlib's types, e.g. System.String.
            Dim t = If(assemblyName = "0", GetType(Object).Assembly.GetType(typeName, True), Type.GetType(typeName & ", " & assemblyName, True))
            If IsAllowed(t) Then Return t
            Throw New SerializationException("Type not permitted in fault detail: " & typeName)
        End Function

        Private Shared Function IsAllowed(t As Type) As Boolean
            If t.IsArray Then Return IsAllowed(t.GetElementType())
            If t.IsPrimitive OrElse t Is GetType(String) OrElse GetType(Exception).IsAssignableFrom(t) Then Return True
            Return t.Assembly Is GetType(Exception).Assembly AndAlso t.FullName.StartsWith("System.Collections.ListDictionaryInternal", StringComparison.Ordinal)
        End Function
    End Class

#End Region

End Class
