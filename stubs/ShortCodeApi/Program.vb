' Stand-in for the short-code API (address by short code, countries' short-code settings): the program that answers it on the addresses its config names.

Module Program

    Private _Data As XElement
    Private _ApiKey As String

    ''' <summary>
    ''' Answers until the process is ended. Arguments, if any: the address endpoint, the setting
    ''' endpoint and the API key.
    ''' </summary>
    Sub Main(Args As String())
        Dim AddressEndpoint = If(Args.Length > 0, Args(0), ConfigurationManager.AppSettings("AddressEndpoint")).TrimEnd("/"c)
        Dim SettingEndpoint = If(Args.Length > 1, Args(1), ConfigurationManager.AppSettings("SettingEndpoint")).TrimEnd("/"c)
        _ApiKey = If(Args.Length > 2, Args(2), ConfigurationManager.AppSettings("ApiKey"))
        _Data = XDocument.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("DataFile"))).Root
        Dim SettingPath = New Uri(SettingEndpoint).AbsolutePath
        Using Listener As New HttpListener
            Listener.Prefixes.Add(AddressEndpoint & "/")
            Listener.Prefixes.Add(SettingEndpoint & "/")
            Listener.Start()
            Console.WriteLine("Short-code API stand-in on {0} and {1}", AddressEndpoint, SettingEndpoint)
            Do
                Dim Context = Listener.GetContext()
                Try
                    If Context.Request.Headers("dotcom-api-key") <> _ApiKey Then
                        Reply(Context, 401, New JObject From {{"message", "Unauthorized"}})
                    ElseIf Context.Request.Url.AbsolutePath.StartsWith(SettingPath, StringComparison.OrdinalIgnoreCase) Then
                        AnswerSetting(Context, Context.Request.Url.AbsolutePath.Substring(SettingPath.Length).Trim("/"c).Split("/"c))
                    Else
                        AnswerAddress(Context)
                    End If
                Catch ex As Exception
                    Console.WriteLine(ex)
                    Reply(Context, 500, New JObject From {{"message", ex.Message}})
                End Try
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' POST {ShortCode, CountryCode}: the address of the short code in that country, or 404.
    ''' </summary>
    Private Sub AnswerAddress(Context As HttpListenerContext)
        Dim Request As JObject
        Using Reader As New IO.StreamReader(Context.Request.InputStream, Text.Encoding.UTF8)
            Request = JObject.Parse(Reader.ReadToEnd())
        End Using
        Dim Code = CStr(Request("ShortCode")), Country = CStr(Request("CountryCode"))
        If String.IsNullOrWhiteSpace(Code) OrElse String.IsNullOrWhiteSpace(Country) Then
            Reply(Context, 400, New JObject From {{"message", "ShortCode and CountryCode are required."}})
            Return
        End If
        Dim Found = _Data.<ShortCode>.FirstOrDefault(Function(o) String.Equals(o.@Code, Code.Trim(), StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(o.@Country, Country.Trim(), StringComparison.OrdinalIgnoreCase))
        If Found Is Nothing Then
            Reply(Context, 404, New JObject From {{"message", $"No address has the short code {Code} in {Country}."}})
            Return
        End If
        Console.WriteLine("Address of {0} in {1}", Code, Country)
        Reply(Context, 200, New JObject From {
            {"shortAddress", Found.@ShortAddress}, {"address1", Found.@Address1}, {"address2", Found.@Address2},
            {"postCode", If(Found.@PostCode = "", Nothing, New JValue(CInt(Found.@PostCode)))},
            {"latitude", Double.Parse(Found.@Latitude, Globalization.CultureInfo.InvariantCulture)}, {"longitude", Double.Parse(Found.@Longitude, Globalization.CultureInfo.InvariantCulture)},
            {"quadetroCity", Found.@City}, {"countryCode", Found.@Country}})
    End Sub

    ''' <summary>
    ''' GET .../{Country}/{SettingID}: the country's value of the setting in data, none (count 0)
    ''' when it has none.
    ''' </summary>
    Private Sub AnswerSetting(Context As HttpListenerContext, Parts As String())
        If Parts.Length <> 2 Then
            Reply(Context, 400, New JObject From {{"success", 0}, {"status", 400}, {"message", "The path ends in /{settingKey}/{settingID}."}, {"data", Nothing}, {"count", 0}, {"exception", ""}})
            Return
        End If
        Dim Found = _Data.<Setting>.FirstOrDefault(Function(o) String.Equals(o.@Country, Parts(0), StringComparison.OrdinalIgnoreCase) AndAlso o.@ID = Parts(1))
        Console.WriteLine("Setting {1} of {0}: {2}", Parts(0), Parts(1), If(Found Is Nothing, "none", Found.@Value))
        Reply(Context, 200, New JObject From {{"success", 1}, {"status", 200}, {"message", ""}, {"data", If(Found Is Nothing, Nothing, Found.@Value)}, {"count", If(Found Is Nothing, 0, 1)}, {"exception", ""}})
    End Sub

    Private Sub Reply(Context As HttpListenerContext, Status As Integer, Body As JObject)
        Dim Bytes = Text.Encoding.UTF8.GetBytes(Body.ToString(Newtonsoft.Json.Formatting.None))
        Context.Response.StatusCode = Status
        Context.Response.ContentType = "application/json; charset=utf-8"
        Context.Response.ContentLength64 = Bytes.Length
        Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        Context.Response.Close()
    End Sub

End Module
