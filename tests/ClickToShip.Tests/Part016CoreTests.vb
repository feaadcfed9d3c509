Imports System.ServiceModel
Imports Elsazo.Core

''' <summary>
''' Tests the core library on its own: the process pipeline, service clients and hosts on a loopback
''' port, repository filtering on in-memory SQLite, signed links, fault inspection, and error
''' logging.
''' </summary>
Public Class Part016CoreTests

    ''' <summary>
    ''' Records the order in which Execute calls the two overrides.
    ''' </summary>
    Private Class RecordingProcess
        Inherits BaseProcess

        Public ReadOnly Steps As New List(Of String)
        ''' <summary>
        ''' When set, Validate throws after recording its step.
        ''' </summary>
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
        ' BaseProcess is disposable, so each instance is used in a Using block.
        Using valid As New RecordingProcess
            valid.Execute()
            Assert.Equal({"Validate", "Process"}, valid.Steps)
        End Using

        Using invalid As New RecordingProcess With {.FailValidation = True}
            Assert.Throws(Of ArgumentException)(Sub() invalid.Execute())
            ' Process was never recorded, so an exception from Validate stops Execute before
            ' Process runs.
            Assert.Equal({"Validate"}, invalid.Steps)
        End Using
    End Sub

    ''' <summary>
    ''' WCF needs InstanceContextMode.Single when ServiceHost is given an existing service object,
    ''' as it is below.
    ''' </summary>
    <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
    Private Class EchoSubscriber
        Implements IQMSubscriber

        Public Sub SessionStarted(MessageTypeID As Short) Implements IQMSubscriber.SessionStarted
        End Sub

        Public Sub SessionEnded(MessageTypeID As Short) Implements IQMSubscriber.SessionEnded
        End Sub

        Public Function Dispatch(MessageTypeID As Short, MessageID As Guid, MessageBody As String) As String Implements IQMSubscriber.Dispatch
            ' Echoes the type ID and body, so the reply shows which call arrived: 7 and "hello"
            ' give "7:hello".
            Return MessageTypeID & ":" & MessageBody
        End Function
    End Class

    <Fact>
    Public Sub CoreClient_CallsTheHttpAddressSetUnderTheContractName_AndFailsWithoutOne()
        ' App.config points the contract's key at this address.
        Dim address = "http://127.0.0.1:18016/qm"

        ' Hosts the subscriber on loopback port 18016 with the endpoint at the base address. A
        ' later test reuses the port after this host is closed.
        Using host As New ServiceHost(New EchoSubscriber(), New Uri(address))
            host.AddServiceEndpoint(GetType(IQMSubscriber), New BasicHttpBinding(), "")
            host.Open()

            ' The contract's full type name is the key used to look up the configured URL.
            Using client As New CoreClient(Of IQMSubscriber)(GetType(IQMSubscriber).FullName)
                Assert.Equal("7:hello", client.Instance.Dispatch(7, Guid.NewGuid(), "hello"))
            End Using
            ' 008's way: a config naming only the Endpoint implementation finds the same key.
            Using client As New CoreClient(Of IQMSubscriber)(New CoreClientConfig(CoreClientConfig.ImplementationOptions.Endpoint))
                ' A different type ID, 8, tells this reply apart from the first.
                Assert.Equal("8:again", client.Instance.Dispatch(8, Guid.NewGuid(), "again"))
            End Using
            host.Close()
        End Using

        ' A key with no configured URL makes the constructor throw a plain Exception.
        ' Assert.Throws(Of Exception) requires exactly that type, and the message names the key.
        Dim ex = Assert.Throws(Of Exception)(Function() New CoreClient(Of IQMSubscriber)("ClickToShip.Tests.NoSuchContract"))
        Assert.Equal("Contract 'ClickToShip.Tests.NoSuchContract' url is empty.", ex.Message)
    End Sub

    ''' <summary>
    ''' Its properties match the Item table's columns.
    ''' </summary>
    Public Class Item
        Public Property ID As Long
        Public Property Name As String
        Public Property Price As Double
    End Class

    Private Class ItemsDB
        Inherits DbRepo.BaseDb(Of Mono.Data.Sqlite.SqliteConnection)

        Public Sub New()
            MyBase.New("Data Source=:memory:")
            ' Creates the table and four rows, which get IDs 1 to 4 in insertion order: Box 2,
            ' Tube 2.5, Crate {0} 5, Bag 2.5.
            ExecuteNonQuery("CREATE TABLE Item (ID INTEGER PRIMARY KEY, Name TEXT, Price REAL)")
            ' "Crate {0}" holds a format placeholder, so the filter must match names with braces
            ' exactly as they are.
            ExecuteNonQuery("INSERT INTO Item (Name, Price) VALUES ('Box', 2), ('Tube', 2.5), ('Crate {0}', 5), ('Bag', 2.5)")
        End Sub

        Public Overrides ReadOnly Property IdentityCommand As String
            Get
                ' SQLite's last_insert_rowid gives the rowid of the last insert on the connection.
                Return "SELECT last_insert_rowid()"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Adds every filter and orders by ID ascending, so the returned names can be compared as fixed
    ''' arrays.
    ''' </summary>
    Private Shared Function NamesWhere(db As ItemsDB, ParamArray filters As FilterByOptions()) As String()
        Dim search As New SearchOptions
        For Each f In filters
            search.FilterOptions.Add(f)
        Next
        search.OrderOptions.Add(New OrderByOptions("ID", OrderByOptions.Order.Ascending))
        Return db.SelectAll(Of Item)(search).Select(Function(i) i.Name).ToArray()
    End Function

    <Fact>
    Public Sub SelectAll_EqualsToList_MatchesTextAndDecimalItemsAsGiven()
        ' The thread's culture is saved and restored in Finally so later tests on this thread are
        ' not affected.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' A culture that writes 2.5 as "2,5".
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            ' Mono's ServiceHost.Open (the CoreClient test) leaves a completed ambient transaction on its thread.
            Using noAmbient As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Suppress), db As New ItemsDB
                ' A string list combined with Price > 1: both listed names cost more than 1, so
                ' IDs 2 and 3 come back in that order.
                Assert.Equal({"Tube", "Crate {0}"}, NamesWhere(db,
                    New FilterByOptions("Name", FilterByOptions.FilterOperatorOptions.EqualsToList, New List(Of Object) From {"Tube", "Crate {0}"}),
                    New FilterByOptions("Price", FilterByOptions.FilterOperatorOptions.GreaterThan, 1)))
                ' Under de-DE, 2.5D must still match the stored REAL 2.5, that is Tube (ID 2) and
                ' Bag (ID 4). Text written as "2,5" would match neither.
                Assert.Equal({"Tube", "Bag"}, NamesWhere(db, New FilterByOptions("Price", FilterByOptions.FilterOperatorOptions.EqualsToList, New List(Of Decimal) From {2.5D})))
                ' An integer list {1, 4} selects Box and Bag.
                Assert.Equal({"Box", "Bag"}, NamesWhere(db, New FilterByOptions("ID", FilterByOptions.FilterOperatorOptions.EqualsToList, New List(Of Integer) From {1, 4})))
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>
    ''' An authorization provider whose ResolveUserID returns the ID it was given.
    ''' </summary>
    Public Class UserProvider
        Implements IAuthorizationProvider

        Public Function GetUserID() As String Implements IAuthorizationProvider.GetUserID
            Return Nothing
        End Function

        Public Function ResolveUserID(UserID As String) As AuthorizedUser Implements IAuthorizationProvider.ResolveUserID
            Return New AuthorizedUser With {.UserID = UserID}
        End Function

        Public ReadOnly Property ServerSideReplacement As String Implements IAuthorizationProvider.ServerSideReplacement
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>Resolves a user the same way, but is no authorization provider.</summary>
    Public Class UserLookup
        Public Function ResolveUserID(UserID As String) As AuthorizedUser
            Return New AuthorizedUser With {.UserID = UserID}
        End Function
    End Class

    Private Class WhoProcess
        Inherits BaseProcess

        Public Who As String

        Protected Overrides Sub Validate()
        End Sub

        Protected Overrides Sub Process()
            ' Reads the resolved user inside Process. If resolution fails, Execute throws and
            ' Dispatch reports "refused".
            Who = CurrentAuthorizedUser.UserID
        End Sub
    End Class

    <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
    Private Class WhoSubscriber
        Implements IQMSubscriber

        Public Sub SessionStarted(MessageTypeID As Short) Implements IQMSubscriber.SessionStarted
        End Sub

        Public Sub SessionEnded(MessageTypeID As Short) Implements IQMSubscriber.SessionEnded
        End Sub

        Public Function Dispatch(MessageTypeID As Short, MessageID As Guid, MessageBody As String) As String Implements IQMSubscriber.Dispatch
            ' A new process runs for each message. Any exception becomes the reply "refused"
            ' instead of a fault.
            Using p As New WhoProcess
                Try
                    p.Execute()
                    Return p.Who
                Catch ex As Exception
                    Return "refused"
                End Try
            End Using
        End Function
    End Class

    <Fact>
    Public Sub CurrentAuthorizedUser_IsResolvedOnlyByTheAuthorizationProviderThatTheClientNames()
        Dim address = "http://127.0.0.1:18016/qm"

        Using host As New ServiceHost(New WhoSubscriber(), New Uri(address))
            host.AddServiceEndpoint(GetType(IQMSubscriber), New BasicHttpBinding(), "")
            host.Open()

            ' The client names the provider type and the user ID, and the service resolves them.
            Using client As New ServiceClient(Of IQMSubscriber)(New Uri(address), GetType(UserProvider), "jordan")
                ' The user ID makes the round trip: the service resolves it through UserProvider
                ' and returns it.
                Assert.Equal("jordan", client.Proxy.Dispatch(1, Guid.NewGuid(), ""))
            End Using
            ' The type named here is not an authorization provider, so the server-side resolution
            ' fails and the reply is "refused".
            Using client As New ServiceClient(Of IQMSubscriber)(New Uri(address), GetType(UserLookup), "jordan")
                Assert.Equal("refused", client.Proxy.Dispatch(1, Guid.NewGuid(), ""))
            End Using
            host.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SecurePageTransfer_ReadsALinkSignedWithTheKeySetInTheSettings()
        ' App.config sets the site's key. (Only GetParameters is called: under Mono, System.Web's
        ' HttpUtility swaps the test domain's appSettings for a web configuration.)
        Dim plain = Text.Encoding.UTF8.GetBytes("account=100200&")
        ' The MAC key is the MD5 hash of the site key text. Its 16 bytes are a valid two-key
        ' TripleDES key.
        Using mac As New System.Security.Cryptography.MACTripleDES(System.Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes("test-site-key")))
            ' Link format: Base64 of the plain bytes, "-", Base64 of their MAC. "-" is not in the
            ' Base64 alphabet, so the split point is unambiguous.
            Dim q = Convert.ToBase64String(plain) & "-" & Convert.ToBase64String(mac.ComputeHash(plain))
            ' GetParameters checks the MAC and parses the query; "account" must come back as
            ' 100200.
            Assert.Equal("100200", SecurePageTransfer.GetParameters(q)("account"))
        End Using
    End Sub

    <Fact>
    Public Sub ExceptionMarshallingMessageInspector_LeavesAPlainFaultForWcfToRaise()
        ' The reply to a plain FaultException: a reason and no detail.
        Dim reply = Channels.Message.CreateMessage(Channels.MessageVersion.Soap11, Channels.MessageFault.CreateFault(New FaultCode("Sender"), New FaultReason("no such queue")), Nothing)

        ' Call lets the method run on a new instance as a statement. The inspector sees a plain
        ' fault with no detail.
        Call New ExceptionMarshallingMessageInspector().AfterReceiveReply(reply, Nothing)

        ' Reads the fault back out of the reply; its reason must be unchanged. Integer.MaxValue is
        ' the buffer limit for reading it.
        Assert.Equal("no such queue", Channels.MessageFault.CreateFault(reply, Integer.MaxValue).Reason.ToString())
    End Sub

    <Fact>
    Public Sub WcfExceptionLogging_LogsEachErrorWithWhatItsOwnFaultCaptured()
        ' Configures log4net from in-memory XML: the root logger is off, and only
        ' WcfExceptionLogging logs at WARN or above into a memory appender.
        CoreLogger.Configure(New IO.MemoryStream(Text.Encoding.UTF8.GetBytes(
            "<log4net><appender name=""m"" type=""log4net.Appender.MemoryAppender"" /><root><level value=""OFF"" /></root>" &
            "<logger name=""Elsazo.Core.WcfExceptionLogging""><level value=""WARN"" /><appender-ref ref=""m"" /></logger></log4net>")))
        ' The one memory appender from that configuration, holding the captured events.
        Dim memory = log4net.LogManager.GetRepository().GetAppenders().OfType(Of log4net.Appender.MemoryAppender)().Single()
        ' The named thread slot from which the handler reads the current call context.
        Dim slot = Threading.Thread.GetNamedDataSlot("callContext")
        Try
            ' One handler serves every dispatcher: a second request faults before the first error is handled.
            Dim handler As New WcfExceptionLogging
            Dim first As New Exception("first"), second As New Exception("second")
            For Each e In {first, second}
                ' Before each ProvideFault, the slot holds a context whose correlation ID equals
                ' that exception's message.
                Threading.Thread.SetData(slot, New CallContext With {.CorrelationId = e.Message})
                handler.ProvideFault(e, Channels.MessageVersion.Soap11, Nothing)
            Next
            ' Both HandleError calls come after the slot already holds the second context. Correct
            ' IDs therefore prove each context was captured at ProvideFault, not read at
            ' HandleError.
            handler.HandleError(first)
            handler.HandleError(second)

            ' Events appear in the order handled, each paired with its own correlation ID and its
            ' own exception.
            Assert.Equal({"first", "second"}, memory.GetEvents().Select(Function(l) DirectCast(l.MessageObject, ActionLog).CorrelationId))
            Assert.Equal({"first", "second"}, memory.GetEvents().Select(Function(l) l.ExceptionObject.Message))
        Finally
            ' The slot is cleared so later code on this thread sees no leftover context.
            Threading.Thread.SetData(slot, Nothing)
        End Try
    End Sub

End Class
