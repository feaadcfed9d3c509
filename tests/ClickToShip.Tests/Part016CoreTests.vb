Imports System.ServiceModel
Imports Elsazo.Core

Public Class Part016CoreTests

    Private Class RecordingProcess
        Inherits BaseProcess

        Public ReadOnly Steps As New List(Of String)
        Public FailValidation As Boolean

        Protected Overrides Sub Validate()
            Steps.Add("Validate")
            If FailValidation Then Throw New ArgumentException("missing input")
        End Sub

        Protected Overrides Sub Process()
            Steps.Add("Process")
        End Sub
    End Class

    <Fact>
    Public Sub Execute_ValidatesBeforeProcess_AndStopsWhenValidationFails()
        Using valid As New RecordingProcess
            valid.Execute()
            Assert.Equal({"Validate", "Process"}, valid.Steps)
        End Using

        Using invalid As New RecordingProcess With {.FailValidation = True}
            Assert.Throws(Of ArgumentException)(Sub() invalid.Execute())
            Assert.Equal({"Validate"}, invalid.Steps)
        End Using
    End Sub

    <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
    Private Class EchoSubscriber
        Implements IQMSubscriber

        Public Sub SessionStarted(MessageTypeID As Short) Implements IQMSubscriber.SessionStarted
        End Sub

        Public Sub SessionEnded(MessageTypeID As Short) Implements IQMSubscriber.SessionEnded
        End Sub

        Public Function Dispatch(MessageTypeID As Short, MessageID As Guid, MessageBody As String) As String Implements IQMSubscriber.Dispatch
            Return MessageTypeID & ":" & MessageBody
        End Function
    End Class

    <Fact>
    Public Sub CoreClient_CallsTheHttpAddressSetUnderTheContractName_AndFailsWithoutOne()
        ' App.config points the contract's key at this address.
        Dim address = "http://127.0.0.1:18016/qm"

        Using host As New ServiceHost(New EchoSubscriber(), New Uri(address))
            host.AddServiceEndpoint(GetType(IQMSubscriber), New BasicHttpBinding(), "")
            host.Open()

            Using client As New CoreClient(Of IQMSubscriber)(GetType(IQMSubscriber).FullName)
                Assert.Equal("7:hello", client.Instance.Dispatch(7, Guid.NewGuid(), "hello"))
            End Using
            ' 008's way: a config naming only the Endpoint implementation finds the same key.
            Using client As New CoreClient(Of IQMSubscriber)(New CoreClientConfig(CoreClientConfig.ImplementationOptions.Endpoint))
                Assert.Equal("8:again", client.Instance.Dispatch(8, Guid.NewGuid(), "again"))
            End Using
            host.Close()
        End Using

        Dim ex = Assert.Throws(Of Exception)(Function() New CoreClient(Of IQMSubscriber)("ClickToShip.Tests.NoSuchContract"))
        Assert.Equal("Contract 'ClickToShip.Tests.NoSuchContract' url is empty.", ex.Message)
    End Sub

End Class
