' Stand-in for the account directory's REST search (Reach/SalesForce): the program that answers it on the address its config names.

Module Program

    Private Const FilterEqualsTo As Integer = 1
    Private Const FilterNotEqualsTo As Integer = 2
    Private Const FilterEqualsToList As Integer = 3

    Private _Accounts As List(Of JObject)

    ''' <summary>
    ''' Answers POSTs to the address until the process is ended. The first argument, if any, is the
    ''' address.
    ''' </summary>
    Sub Main(Args As String())
        Dim Address = If(Args.Length > 0, Args(0), ConfigurationManager.AppSettings("Address"))
        _Accounts = XDocument.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("AccountsFile"))).Root.<Account>.Select(AddressOf ToJson).ToList()
        Using Listener As New HttpListener
            Listener.Prefixes.Add(Address.TrimEnd("/"c) & "/")
            Listener.Start()
            Console.WriteLine("Account search stand-in on {0}, {1} accounts", Address, _Accounts.Count)
            Do
                Dim Context = Listener.GetContext()
                Try
                    Answer(Context)
                Catch ex As Exception
                    Console.WriteLine(ex)
                    Reply(Context, 500, New JObject From {{"code", "Internal"}, {"message", ex.Message}})
                End Try
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' An account as the search returns it: the attributes as they stand, the billing team nested.
    ''' </summary>
    Private Function ToJson(Account As XElement) As JObject
        Dim Result As New JObject
        For Each Attribute In Account.Attributes.Where(Function(o) Not o.Name.LocalName.StartsWith("billingTeam"))
            Select Case Attribute.Name.LocalName
                Case "id", "status" : Result(Attribute.Name.LocalName) = CInt(Attribute.Value)
                Case "deleted", "blocked" : Result(Attribute.Name.LocalName) = CBool(Attribute.Value)
                Case Else : Result(Attribute.Name.LocalName) = Attribute.Value
            End Select
        Next
        Result("billingTeam") = New JObject From {{"entityID", CInt(Account.@billingTeamID)}, {"entityName", Account.@billingTeamName}}
        Return Result
    End Function

    ''' <summary>
    ''' A search: every filter of searchOptions must hold; the page asked for comes back in
    ''' resultObject. A call without its event name, or with a filter the directory does not know,
    ''' is refused with an error body (code, message).
    ''' </summary>
    Private Sub Answer(Context As HttpListenerContext)
        If Context.Request.HttpMethod <> "POST" Then
            Reply(Context, 405, New JObject From {{"code", "MethodNotAllowed"}, {"message", "Searches are POSTed."}})
            Return
        End If
        If String.IsNullOrWhiteSpace(Context.Request.Headers("X-Event-Name")) Then
            Reply(Context, 400, New JObject From {{"code", "MissingEventName"}, {"message", "The X-Event-Name header names the calling event."}})
            Return
        End If
        Dim Request As JObject
        Using Reader As New IO.StreamReader(Context.Request.InputStream, Text.Encoding.UTF8)
            Request = JObject.Parse(Reader.ReadToEnd())
        End Using
        Dim Found As IEnumerable(Of JObject) = _Accounts
        Dim Options = TryCast(Request.GetValue("searchOptions", StringComparison.OrdinalIgnoreCase), JObject)
        Dim Filters = If(Options Is Nothing, Nothing, Options.GetValue("filterOptions", StringComparison.OrdinalIgnoreCase))
        If Filters IsNot Nothing Then
            For Each Filter As JObject In Filters
                Dim Member = CStr(Filter.GetValue("memberName", StringComparison.OrdinalIgnoreCase))
                Dim Name = _Accounts(0).Properties.Select(Function(o) o.Name).FirstOrDefault(Function(o) String.Equals(o, Member, StringComparison.OrdinalIgnoreCase))
                Dim Wanted = Filter.GetValue("filterFor", StringComparison.OrdinalIgnoreCase)
                Dim Operation = CInt(Filter.GetValue("filterOperator", StringComparison.OrdinalIgnoreCase))
                If Name Is Nothing OrElse Not {FilterEqualsTo, FilterNotEqualsTo, FilterEqualsToList}.Contains(Operation) Then
                    Reply(Context, 400, New JObject From {{"code", "InvalidFilter"}, {"message", $"The account search cannot filter {Member} with operator {Operation}."}})
                    Return
                End If
                Found = Found.Where(Function(o) Fits(o(Name), Operation, Wanted)).ToList()
            Next
        End If
        Dim PageSize = CInt(If(Request.GetValue("pageSize", StringComparison.OrdinalIgnoreCase), 0))
        Dim PageIndex = CInt(If(Request.GetValue("pageIndex", StringComparison.OrdinalIgnoreCase), 0))
        Dim Page = If(PageSize > 0, Found.Skip(PageIndex * PageSize).Take(PageSize), Found).ToList()
        Console.WriteLine("{0}: {1} of {2} accounts", Context.Request.Headers("X-Event-Name"), Page.Count, Found.Count)
        Reply(Context, 200, New JObject From {{"resultMessage", $"{Found.Count} accounts found"}, {"hasError", False}, {"resultObject", New JArray(Page)}})
    End Sub

    Private Function Fits(Value As JToken, Operation As Integer, Wanted As JToken) As Boolean
        Select Case Operation
            Case FilterEqualsToList
                Return Wanted.Children.Any(Function(o) SameValue(Value, o))
            Case FilterNotEqualsTo
                Return Not SameValue(Value, Wanted)
            Case Else
                Return SameValue(Value, Wanted)
        End Select
    End Function

    Private Function SameValue(Value As JToken, Wanted As JToken) As Boolean
        Return String.Equals(CStr(Value), CStr(Wanted), StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub Reply(Context As HttpListenerContext, Status As Integer, Body As JObject)
        Dim Bytes = Text.Encoding.UTF8.GetBytes(Body.ToString(Newtonsoft.Json.Formatting.None))
        Context.Response.StatusCode = Status
        Context.Response.ContentType = "application/json; charset=utf-8"
        Context.Response.ContentLength64 = Bytes.Length
        Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        Context.Response.Close()
    End Sub

End Module
