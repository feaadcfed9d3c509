Imports System.IO
Imports System.Text
Imports System.ServiceModel
Imports System.Runtime.Serialization
Imports System.Security.Cryptography
Imports System.Transactions
Imports System.Threading
Imports System.Reflection

''' <summary>
''' Base class for logic in the Core library.
''' </summary>
Public MustInherit Class BaseProcess
    Implements IDisposable

    ''' <summary>
    ''' This logger is shared and created for the BaseProcess type, so its entries are named after
    ''' BaseProcess. ProcessLogger is named after the concrete subclass instead.
    ''' </summary>
    <Obsolete("Log is obsolete, use ProcessLogger instead.", False)> _
    Protected Shared Log As ILogger = CoreLogger.Get(GetType(BaseProcess))
    Protected ProcessLogger As ILogger
    ''' <summary>
    ''' Becomes the Message of the ActionLog passed with every warning or error that
    ''' ExecuteWithNoCache logs. A subclass can set it during Process to record how far it got.
    ''' </summary>
    Protected ExecutionStatus As String = ""

    ''' <summary>
    ''' Filled on the first read of CurrentAuthorizedUser and reused afterwards, so later changes to
    ''' the thread data or message headers do not affect this instance.
    ''' </summary>
    Private _CurrentAuthorizedUser As AuthorizedUser = Nothing

    <Obsolete("CurrentAuthorizedUser is no longer supported. Use CallContaxt instead.")> _
    Protected ReadOnly Property CurrentAuthorizedUser() As AuthorizedUser
        Get

            If _CurrentAuthorizedUser Is Nothing Then
                Dim userID As String
                Dim authProvider As String

                ' Outside a WCF operation, both values come from the named thread data slots.
                ' Inside one, they come from incoming message headers in namespace "ns".
                If OperationContext.Current Is Nothing Then
                    userID = Thread.GetData(Thread.GetNamedDataSlot("userId"))
                    authProvider = Thread.GetData(Thread.GetNamedDataSlot("authorizationProvider"))
                Else
                    userID = OperationContext.Current.IncomingMessageHeaders.GetHeader(Of String)("userId", "ns")
                    authProvider = OperationContext.Current.IncomingMessageHeaders.GetHeader(Of String)("authorizationProvider", "ns")
                End If

                ' The provider's name comes with the message: only an authorization provider is made.
                Dim providerType As Type = Type.GetType(authProvider)
                ' Type.GetType returns Nothing for a name it cannot resolve, and
                ' IsAssignableFrom(Nothing) is False. An unknown name therefore throws here, just
                ' as a type that is not a provider does.
                If Not GetType(IAuthorizationProvider).IsAssignableFrom(providerType) Then Throw New Exception(String.Format("'{0}' is not an authorization provider.", authProvider))
                Dim authService As Object = Activator.CreateInstance(providerType)
                ' This is a late-bound call on Object, so ResolveUserID is looked up at run time
                ' on whatever type was created.
                Dim authenticatedUserObj As Object = authService.ResolveUserID(userID)

                ' The assignment converts the result to AuthorizedUser. If that conversion throws,
                ' the catch builds a fresh AuthorizedUser and copies each non-Nothing property
                ' value across by name. Source properties with no writable property of the same
                ' name are skipped.
                Try
                    _CurrentAuthorizedUser = authenticatedUserObj
                Catch ex As Exception

                    _CurrentAuthorizedUser = New AuthorizedUser

                    For Each Item As PropertyInfo In authenticatedUserObj.GetType.GetProperties

                        Dim val = Item.GetValue(authenticatedUserObj, Nothing)
                        If val IsNot Nothing Then
                            Dim newProperty As PropertyInfo = _CurrentAuthorizedUser.GetType.GetProperty(Item.Name)
                            If newProperty IsNot Nothing AndAlso newProperty.CanWrite Then
                                newProperty.SetValue(_CurrentAuthorizedUser, val, Nothing)
                            End If
                        End If

                    Next
                End Try
            End If
            Return _CurrentAuthorizedUser
        End Get
    End Property

    ''' <summary>
    ''' Runs synchronously; exceptions are logged and then rethrown.
    ''' </summary>
    Public Sub Execute()
        Execute(ExceptionHandlingOption.HandleExceptionAndRethrow, False)
    End Sub


    ''' <summary>
    ''' Rethrow logs the exception and throws it again. Suppress logs it and lets Execute return
    ''' normally. DontHandleException neither catches nor logs; only CleanupTasks runs.
    ''' </summary>
    Public Enum ExceptionHandlingOption
        HandleExceptionAndRethrow
        HandleExceptionAndSuppress
        DontHandleException
    End Enum

    Public Enum PropertyType
        InputProperty
        OutputProperty
        ReturnValue
    End Enum

    ''' <summary>
    ''' The option is stored in the field before anything else, because ExecuteWithNoCache and Start
    ''' read the field, not this parameter. When Async is True, _Thread runs Start, which re-enters
    ''' here synchronously. A Thread can be started only once, so a second asynchronous Execute on
    ''' the same instance throws ThreadStateException.
    ''' </summary>
    Public Overridable Sub Execute(ByVal ExceptionHandlingOption As ExceptionHandlingOption, ByVal Async As Boolean)
        _CurrentExceptionHandlingOption = ExceptionHandlingOption

        If Async Then
            _Thread.Start()
            Return
        End If

        ' Passing True makes a ProcessCacheOptions attribute on any base class count as well.
        If Me.GetType().GetCustomAttributes(GetType(ProcessCacheOptions), True).Length > 0 Then

            ExecuteWithCache(ExceptionHandlingOption, Async)

            Return
        End If

        ExecuteWithNoCache(ExceptionHandlingOption, Async)

    End Sub

    ''' <summary>
    ''' Validate and Process run in that order, inside a TransactionScope when the type has
    ''' ProcessTxOptions. scope.Complete is reached only if both succeed, so an exception leaves the
    ''' transaction uncommitted. CleanupTasks runs on every path.
    ''' </summary>
    Private Sub ExecuteWithNoCache(ByVal ExceptionHandlingOption As ExceptionHandlingOption, ByVal Async As Boolean)
        If _CurrentExceptionHandlingOption = ExceptionHandlingOption.DontHandleException Then
            Try

            If Me.GetType().GetCustomAttributes(GetType(ProcessTxOptions), True).Length > 0 Then
                Dim Opts As ProcessTxOptions = Me.GetType().GetCustomAttributes(GetType(ProcessTxOptions), True)(0)
                Dim TxOpts As New TransactionOptions With {.IsolationLevel = Opts.TxIsolation}
                Using scope = New TransactionScope(Opts.TxScope, TxOpts, Opts.TxInteropOption)
                    Validate()
                    Process()
                    scope.Complete()
                End Using
            Else
                Validate()
                Process()
            End If
            Finally
                CleanupTasks()
            End Try


        Else

            Try
                If Me.GetType().GetCustomAttributes(GetType(ProcessTxOptions), True).Length > 0 Then

                    Dim Opts As ProcessTxOptions = Me.GetType().GetCustomAttributes(GetType(ProcessTxOptions), True)(0)
                    Dim TxOpts As New TransactionOptions With {.IsolationLevel = Opts.TxIsolation}
                    Using scope = New TransactionScope(Opts.TxScope, TxOpts, Opts.TxInteropOption)
                        Validate()
                        Process()
                        scope.Complete()
                    End Using

                Else

                    Validate()
                    Process()

                End If
            Catch ex As BaseException
                ProcessLogger.Warn(CurrentAction, ex)

                ' Under HandleExceptionAndSuppress, nothing is rethrown after logging. The caller
                ' then gets no sign of failure beyond the log and whatever the properties hold.
                If _CurrentExceptionHandlingOption = ExceptionHandlingOption.HandleExceptionAndRethrow Then
                    Throw ex
                End If
            Catch ex1 As Exception
                ProcessLogger.Error(CurrentAction, ex1)
                If _CurrentExceptionHandlingOption = ExceptionHandlingOption.HandleExceptionAndRethrow Then
                    Throw ex1
                End If
            Finally
                CleanupTasks()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A hit sets the return value from the cache and skips Validate and Process. A miss executes
    ''' normally, then stores a non-Nothing return value for CacheDuration minutes.
    ''' </summary>
    Private Sub ExecuteWithCache(ByVal ExceptionHandlingOption As ExceptionHandlingOption, ByVal Async As Boolean)
        Dim cachedObj As Object
        Dim returnValue As Object
        Dim key As String = ""
        Dim executed As Boolean = False

        Try
            Dim cache As ICacheClient2 = CacheClientHelper.GetCacheClient2("baseprocess", Nothing)

            ' Failures while building the key or reading the cache are only logged. cachedObj
            ' stays Nothing, so they are treated as a miss.
            Try
                Dim paramValues = Me.GetPropertiesByType(PropertyType.InputProperty).Values.ToArray()
                key = GetSerializedKeyForOperation(paramValues)

                cachedObj = GetObjectFromCache(cache, key)
            Catch ex As Exception
                ProcessLogger.Warn("Error during cache retreival of operation: " & Me.GetType().ToString(), ex)
            End Try


            If cachedObj Is Nothing Then
                ' Set before execution starts, so an exception thrown by the process itself does
                ' not match the When Not executed filter below. That exception propagates instead
                ' of running the process a second time.
                executed = True
                ExecuteWithNoCache(ExceptionHandlingOption, Async)
                Try
                    cachedObj = GetReturnValue()
                    Dim cacheOpts As ProcessCacheOptions = Me.GetType().GetCustomAttributes(GetType(ProcessCacheOptions), True)(0)

                    If cachedObj IsNot Nothing Then
                        ' Storage failures are only logged; the return value has already been
                        ' produced.
                        PutObjectInCache(cache, key, cachedObj, TimeSpan.FromMinutes(cacheOpts.CacheDuration))
                    End If

                    Exit Try
                Catch ex As Exception
                    ProcessLogger.Warn("Error during cache storage of operation: " & Me.GetType().ToString(), ex)
                    Exit Try
                End Try
            Else
                returnValue = cachedObj
                SetReturnValue(returnValue)
            End If

        Catch ex As Exception When Not executed
            ProcessLogger.Warn("Error during call ExecuteWithCache: " & Me.GetType().ToString(), ex)
            ExecuteWithNoCache(ExceptionHandlingOption, Async)
        End Try
    End Sub

    ''' <summary>
    ''' The key is the MD5 of the type name line plus the serialized input array, turned into a Guid
    ''' string. The same type and the same inputs in the same order always give the same
    ''' 36-character key.
    ''' </summary>
    Private Function GetSerializedKeyForOperation(ByVal inputs() As Object) As String
        Dim sb As New StringBuilder

        sb.AppendLine(Me.GetType().ToString())
        sb.AppendLine(Serialize(inputs))

        Dim hash As Byte() = MD5.Create().ComputeHash(System.Text.Encoding.Default.GetBytes(sb.ToString().Trim()))
        Dim key As New Guid(hash)
        Return key.ToString()
    End Function

    Private Sub PutObjectInCache(ByVal _cacheclient2 As ICacheClient2, ByVal Key As String, ByVal [Object] As Object, ByVal TTL As TimeSpan)
        _cacheclient2.Save(Key, Serialize([Object]), New TimeSpan?(TTL))
    End Sub

    ''' <summary>
    ''' Any result other than Success, or a Nothing value, counts as a miss.
    ''' </summary>
    Private Function GetObjectFromCache(ByVal _cacheclient2 As ICacheClient2, ByVal Key As String) As Object
        Dim response As CacheOperationResponse = _cacheclient2.Get(Key)
        If response.CacheOperationResult = CacheOperationResult.Success AndAlso response.Value IsNot Nothing Then
            Return Deserialize(response.Value)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' NetDataContractSerializer writes the .NET type names into the XML, so Deserialize recreates
    ''' the original types rather than plain data.
    ''' </summary>
    Private Function Serialize(ByVal obj As Object) As String
        Using ms As New MemoryStream(), sr As New StreamReader(ms)
            Dim dcs As New NetDataContractSerializer()
            dcs.WriteObject(ms, obj)
            ' Rewinds the stream; without this, ReadToEnd would start at the end and return an
            ' empty string.
            ms.Position = 0

            Return sr.ReadToEnd()
        End Using
    End Function

    Private Function Deserialize(ByVal xml As String) As Object
        Using stream As Stream = New MemoryStream()
            Using sw As New StreamWriter(stream, Encoding.UTF8)
                sw.Write(xml)
                sw.Flush()
                ' Rewinds so that ReadObject reads the XML just written from its start.
                stream.Position = 0

                Dim netDs As New NetDataContractSerializer()
                Return netDs.ReadObject(stream)
            End Using
        End Using
    End Function

    Private disposedValue As Boolean = False        ' To detect redundant calls
    ' IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Only marks the instance as disposed. Subclasses override this to release their own
    ''' resources.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Values are looked up ignoring case, but the type map and the logged set use the default
    ''' comparer. The same name must therefore be spelled with identical case when used for types.
    ''' </summary>
    Private _PropertyDictionary As New Dictionary(Of String, Object)(StringComparer.CurrentCultureIgnoreCase)
    Private _LoggedPropertyDictionary As New HashSet(Of String)
    Private _PropertyTypesDictionary As New Dictionary(Of String, PropertyType)

    ''' <summary>
    ''' The value is stored before any check. A repeated name makes _PropertyTypesDictionary.Add
    ''' throw ArgumentException after the value has already been overwritten. A second ReturnValue
    ''' throws before the type is recorded.
    ''' </summary>
    Public Sub AddProperty(Of T)(ByVal Name As String, ByVal Value As T, Optional ByVal Logged As Boolean = False, Optional ByVal PropertyType As PropertyType = PropertyType.InputProperty)
        _PropertyDictionary(Name) = Value
        If Logged Then _LoggedPropertyDictionary.Add(Name)
        If PropertyType = PropertyType.ReturnValue AndAlso _PropertyTypesDictionary.ContainsValue(BaseProcess.PropertyType.ReturnValue) Then
            Throw New Exception("There can only be one return value property type.")
        End If
        _PropertyTypesDictionary.Add(Name, PropertyType)
    End Sub

    ''' <summary>
    ''' This overload only updates names that already exist. The generic overload below creates new
    ''' names but registers no PropertyType, so GetPropertiesByType never returns such names.
    ''' </summary>
    Public Sub SetProperty(ByVal Name As String, ByVal Value As Object)
        If _PropertyDictionary.ContainsKey(Name) Then
            _PropertyDictionary(Name) = Value
        Else
            Throw New Exception("Property name not defined.")
        End If
    End Sub

    Public Sub SetProperty(Of T)(ByVal Name As String, ByVal Value As T, Optional ByVal Logged As Boolean = False)
        _PropertyDictionary(Name) = Value
        If Logged Then _LoggedPropertyDictionary.Add(Name)
    End Sub

    ' base class should expose this method to access the outcoming value
    Protected Sub SetReturnValue(ByVal Value As Object)
        ' Single throws InvalidOperationException when no ReturnValue property was added. The
        ' cached path therefore needs exactly one.
        _PropertyDictionary(_PropertyTypesDictionary.Where(Function(o) o.Value = PropertyType.ReturnValue).Single().Key) = Value
    End Sub

    Public Function GetReturnValue() As Object
        Return _PropertyDictionary(_PropertyTypesDictionary.Where(Function(o) o.Value = PropertyType.ReturnValue).Single().Key)
    End Function

    Public Function GetProperty(ByVal Name As String) As Object
        Return _PropertyDictionary(Name)
    End Function

    Public Function GetProperty(Of T)(ByVal Name As String) As T
        Return _PropertyDictionary(Name)
    End Function

    ''' <summary>
    ''' Entries appear in the order the type map enumerates them. This order feeds the cache key
    ''' through ExecuteWithCache.
    ''' </summary>
    Public Function GetPropertiesByType(ByVal PropertyType As PropertyType) As Dictionary(Of String, Object)
        Dim props = _PropertyTypesDictionary.Where(Function(o) o.Value = PropertyType).ToList()
        Dim retVal As New Dictionary(Of String, Object)


        For Each kvp In props
            retVal.Add(kvp.Key, _PropertyDictionary(kvp.Key))
        Next

        Return retVal
    End Function


    ''' <summary>
    ''' One thread is created per instance, ready for a single asynchronous run.
    ''' </summary>
    Private _Thread As New Thread(AddressOf Start)
    Private _AsynchronousExecution As Boolean = False

    Protected ReadOnly Property AsynchronousExecution As Boolean
        Get
            Return _AsynchronousExecution
        End Get
    End Property

    ''' <summary>
    ''' Returns at once if the thread was never started or has already finished.
    ''' </summary>
    Public Sub Join()
        If _Thread.IsAlive Then
            _Thread.Join()
        End If
    End Sub

    Public Sub Join(Timeout As TimeSpan)
        If _Thread.IsAlive Then
            _Thread.Join(Timeout)
        End If
    End Sub

    ''' <summary>
    ''' Exceptions are caught here so they do not escape the background thread. Only
    ''' DontHandleException logs them here, because the other options have already logged them in
    ''' ExecuteWithNoCache.
    ''' </summary>
    Private Sub Start()
        _AsynchronousExecution = True
        Try
            Execute(CurrentExceptionHandlingOption, False)
        Catch ex As Exception
            If _CurrentExceptionHandlingOption = ExceptionHandlingOption.DontHandleException Then
                ProcessLogger.Error(CurrentAction, ex)
            End If
        End Try
    End Sub

    Private _CurrentExceptionHandlingOption As ExceptionHandlingOption = ExceptionHandlingOption.HandleExceptionAndRethrow

    Protected ReadOnly Property CurrentExceptionHandlingOption As ExceptionHandlingOption
        Get
            Return _CurrentExceptionHandlingOption
        End Get
    End Property

    ''' <summary>
    ''' Each subclass supplies Validate and Process. They always run Validate first, and inside the
    ''' same transaction scope when there is one.
    ''' </summary>
    Protected MustOverride Sub Process()
    Protected MustOverride Sub Validate()
    Protected Overridable Sub CleanupTasks()
    End Sub

    Public Sub New()
        ProcessLogger = CoreLogger.Get(Me.GetType())
    End Sub

    ''' <summary>
    ''' A new ActionLog is built on each read, carrying the current CallContext and ExecutionStatus
    ''' as they are at logging time.
    ''' </summary>
    Protected ReadOnly Property CurrentAction
        Get
            Return New ActionLog("BaseProcess", CallContext.Current) With {.Message = ExecutionStatus, .ActionName = "Execute"}
        End Get
    End Property

End Class
