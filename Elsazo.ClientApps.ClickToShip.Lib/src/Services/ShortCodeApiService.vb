Imports System.Configuration
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Net.Security
Imports System.Windows.Forms
Imports Elsazo.ClientApps.ClickToShip.[Lib].DataEntities
Imports Newtonsoft.Json
Imports Z.ExtensionMethods

Namespace Services
''' <summary>
''' Static service for the short-code address lookup and the per-country gateway settings. All state
''' is held in Shared fields, so the once-per-session dialog flags and the ServicePointManager
''' changes apply to the whole process.
''' </summary>
Public Class ShortCodeApiService

#Region "Private Fields"

    ''' <summary>
    ''' One flag per dialog category. Once a flag is True, that category is only logged until
    ''' ResetErrorFlags runs. GetAddress uses _NetworkErrorShown for both network and 401 failures,
    ''' so whichever comes first suppresses the other's dialog.
    ''' </summary>
    Private Shared _ConfigurationErrorShown As Boolean = False
    Private Shared _NetworkErrorShown As Boolean = False
    Private Shared _GatewayApiConfigErrorShown As Boolean = False
    Private Shared _GatewayApiNetworkErrorShown As Boolean = False
    Private Shared _GatewayApiResponseErrorShown As Boolean = False
    Private Shared _GatewayApiExceptionShown As Boolean = False

#End Region

#Region "Configuration"

    ' API Configuration Keys - All values should be set in App.config
    ' Supports both new keys (ShortCodeApiUrl, ShortCodeApiKey) and legacy keys (ShortCodeApi_GetAddressEndpoint, ShortCodeApi_Key)
    Private Shared ReadOnly ShortCodeApiUrl As String = GetConfigValue("ShortCodeApiUrl",
                                                                       GetConfigValue("ShortCodeApi_GetAddressEndpoint",
                                                                                     "https://api-dev.shipping.example/api/app-dotcom-address-management/short_codes/cts/getAddressByShortCode"))
    ''' <summary>
    ''' ShortCodeApiUrl above and this key are resolved the same way. The new key is read first,
    ''' then the legacy key, then the built-in default; whitespace counts as missing. The URL
    ''' default is non-empty, so the URL is never blank, and only a missing key trips the
    ''' configuration checks in GetAddress and GetSettingFromGateway.
    ''' </summary>
    Private Shared ReadOnly ShortCodeApiKey As String = GetConfigValue("ShortCodeApiKey",
                                                                       GetConfigValue("ShortCodeApi_Key", String.Empty))

    ''' <summary>
    ''' A missing or non-numeric value falls back to 30. For example, "abc" gives 30 and "45" gives
    ''' 45. The value must be positive, because HttpClient.Timeout rejects zero and negative spans.
    ''' A "0" therefore makes every call fail at the Timeout assignment, and that failure is
    ''' reported through the general exception path.
    ''' </summary>
    Private Shared ReadOnly ApiTimeoutSeconds As Integer = If(Integer.TryParse(GetConfigValue("ShortCodeApiTimeout", "30"), 0), Integer.Parse(GetConfigValue("ShortCodeApiTimeout", "30")), 30)

    ''' <summary>
    ''' GatewayApi_Endpoint wins over GatewayApi_BaseUrl, and a non-empty default applies after
    ''' both. The blank-URL test in GetSettingFromGateway can therefore only fail through the API
    ''' key.
    ''' </summary>
    Private Shared ReadOnly GatewayApiBaseUrl As String = GetConfigValue("GatewayApi_Endpoint",
                                                                        GetConfigValue("GatewayApi_BaseUrl",
                                                                                      "https://api-dev.shipping.example/api/app-dotcom-entity-management/entity/cts/fetchShortCodeSetting"))

    ''' <summary>
    ''' Static constructor to initialize SSL/TLS settings when class is first accessed
    ''' </summary>
    Shared Sub New()
        ' Shared field initializers run before this body. A Shared constructor that throws would
        ' leave the type unusable for the rest of the process (TypeInitializationException), so
        ' every failure is swallowed here.
        Try
            ' Initialize SSL/TLS settings when class is first used
            InitializeSecuritySettings()
        Catch ex As Exception
            ' Log error but don't throw - allows application to start even if security settings fail
            ' This is important because some environments may have restricted ServicePointManager access
            Try
                ' Logging is wrapped separately so that a failing SettingsService cannot escape
                ' the Shared constructor either.
                SettingsService.LogException($"ShortCodeApiService: Error in static constructor - {ex.Message}")
            Catch
                ' Ignore if logging fails
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Resets error display flags (useful for testing or after configuration changes)
    ''' </summary>
    Public Shared Sub ResetErrorFlags()
        ' After this runs, the next failure in each category shows its dialog again.
        _ConfigurationErrorShown = False
        _NetworkErrorShown = False
        _GatewayApiConfigErrorShown = False
        _GatewayApiNetworkErrorShown = False
        _GatewayApiResponseErrorShown = False
        _GatewayApiExceptionShown = False
    End Sub

    ''' <summary>
    ''' Safely reads a configuration value from App.config with a default fallback.
    ''' </summary>
    Private Shared Function GetConfigValue(key As String, defaultValue As String) As String
        ' Any failure reading appSettings, such as a malformed config file, yields the default
        ' instead of an exception.
        Try
            Dim value = ConfigurationManager.AppSettings(key)
            Return If(String.IsNullOrWhiteSpace(value), defaultValue, value)
        Catch
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Reads a required configuration value from App.config; throws if it is missing or empty.
    ''' </summary>
    Private Shared Function GetRequiredConfigValue(key As String) As String
        ' Unlike GetConfigValue, a blank value is an error here.
        Try
            Dim value = ConfigurationManager.AppSettings(key)
            If String.IsNullOrWhiteSpace(value) Then
                Throw New ConfigurationErrorsException($"Required configuration key '{key}' is missing or empty in App.config. Please add this key to the <appSettings> section.")
            End If
            Return value
        Catch configEx As ConfigurationErrorsException
            ' Rethrown unchanged so that the blank-value error above is not wrapped a second time
            ' by the general catch.
            Throw
        Catch ex As Exception
            ' The original error is kept as the inner exception.
            Throw New ConfigurationErrorsException($"Error reading configuration key '{key}' from App.config: {ex.Message}", ex)
        End Try
    End Function

#End Region

#Region "SSL/TLS Security Configuration"

    ''' <summary>
    ''' Accepts only server certificates that pass standard validation
    ''' </summary>
    Private Shared Function ValidateServerCertificate(sender As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As SslPolicyErrors) As Boolean
        ' Any policy error, such as a name mismatch, an untrusted chain or a missing certificate,
        ' rejects the connection.
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Initializes SSL/TLS security settings for ShortCode API calls
    ''' </summary>
    Private Shared Sub InitializeSecuritySettings()
        ' ServicePointManager is process-wide. This restricts every HTTP connection in the process
        ' to TLS 1.2 and replaces any validation callback set elsewhere. It is re-run before each
        ' request so that such changes made by other code are overwritten.
        Try
            ' Enable TLS 1.2 for modern API security (required for enterprise APIs)
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            ' Only accept certificates that pass standard validation
            ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate
        Catch ex As Exception
            SettingsService.LogException($"ShortCodeApiService.InitializeSecuritySettings: Error initializing SSL/TLS - {ex.Message}{vbCrLf}{ex.StackTrace}")
        End Try
    End Sub

    ''' <summary>
    ''' Creates HttpClientHandler with proxy configuration from SystemSetting table
    ''' </summary>
    Private Shared Function CreateHttpClientHandler() As HttpClientHandler
        ' A new handler is built per request. Use_DefaultProxy takes precedence over
        ' Proxy_ServerName; with neither, the handler keeps its own defaults. When no settings can
        ' be read at all, the system proxy is used.
        Dim handler As New HttpClientHandler()

        ' Get proxy settings from SystemSetting table
        Try
            ' Get settings using SettingsService (same pattern as other services)
            Dim settings As SystemSettingRecord = Nothing
            Try
                ' Failure here is treated the same as having no settings row.
                settings = SettingsService.GetSettings()
            Catch
                ' If SettingsService fails, fall back to the default system proxy
            End Try

            If settings IsNot Nothing Then
                ' Check if default proxy should be used
                If settings.Use_DefaultProxy Then
                    handler.UseProxy = True
                    handler.Proxy = WebRequest.GetSystemWebProxy()
                    ' The proxy authenticates as the current Windows user.
                    handler.Proxy.Credentials = CredentialCache.DefaultCredentials
                ElseIf Not String.IsNullOrWhiteSpace(settings.Proxy_ServerName) Then
                    ' Use proxy server from SystemSetting table
                    handler.UseProxy = True
                    ' An unparseable server name throws here. The outer catch then returns the
                    ' handler with UseProxy already True and Proxy unchanged.
                    Dim proxy As New WebProxy(settings.Proxy_ServerName)
                    proxy.Credentials = CredentialCache.DefaultCredentials
                    handler.Proxy = proxy
                End If
            Else
                ' If no settings found, try default system proxy
                Try
                    handler.UseProxy = True
                    handler.Proxy = WebRequest.GetSystemWebProxy()
                    handler.Proxy.Credentials = CredentialCache.DefaultCredentials
                Catch
                    ' Ignore proxy setup errors
                End Try
            End If
        Catch ex As Exception
            ' SystemSetting lookup errors are ignored; the handler is returned as configured so far
        End Try

        Return handler
    End Function

#End Region

#Region "API Models"

    ''' <summary>
    ''' Request model for ShortCode API
    ''' Note: CountryCode is required for filtering/validation purposes.
    ''' </summary>
    Public Class ShortCodeRequest
        ''' <summary>
        ''' Request property names are PascalCase, while the response below uses camelCase; both
        ''' must match the server exactly.
        ''' </summary>
        <JsonProperty("ShortCode")>
        Public Property ShortCode As String

        <JsonProperty("CountryCode")>
        Public Property CountryCode As String
    End Class

    ''' <summary>
    ''' Response model from ShortCode API
    ''' </summary>
    Private Class ShortCodeApiResponse
        <JsonProperty("shortAddress")>
        Public Property ShortAddress As String

        <JsonProperty("address1")>
        Public Property Address1 As String

        <JsonProperty("address2")>
        Public Property Address2 As String

        ''' <summary>
        ''' The post code is deserialized as text. A JSON value of "01234" stays "01234", and
        ''' post codes containing letters are kept as they are.
        ''' </summary>
        <JsonProperty("postCode")>
        Public Property PostCode As String

        <JsonProperty("latitude")>
        Public Property Latitude As Double?

        <JsonProperty("longitude")>
        Public Property Longitude As Double?

        <JsonProperty("quadetroCity")>
        Public Property QuadetroCity As String

        <JsonProperty("countryCode")>
        Public Property CountryCode As String
    End Class

    ''' <summary>
    ''' Response model for GetAddress method
    ''' </summary>
    Public Class GetAddressResponse
        ''' <summary>
        ''' Success is False unless set explicitly. GetAddress always leaves State empty.
        ''' </summary>
        Public Property Success As Boolean = False
        Public Property Address As String
        Public Property City As String
        Public Property State As String
        Public Property PostCode As String
        Public Property Message As String
    End Class

#End Region

#Region "API Call Methods"

    ''' <summary>
    ''' Calls ShortCode API to get address information based on short code and country code
    ''' Used to retrieve address details when Short Code is entered in waybill inquiry
    ''' </summary>
    ''' <param name="shortCode">Short code value (e.g., "WZVZRJ")</param>
    ''' <param name="countryCode">Country code (e.g., "JO") - Required for API filtering</param>
    Public Shared Function GetAddress(shortCode As String, countryCode As String) As GetAddressResponse
        ' Two kinds of outcome reach the caller. No-address cases come back as Success=False: an
        ' empty, "{}" or "null" body, a 404, or a body with no usable fields. Everything else
        ' throws. ArgumentException and ConfigurationErrorsException are rethrown as-is. Every
        ' other failure reaches the caller as a plain Exception carrying a user-facing message, so
        ' the original exception type is lost.
        Try
            ' Validate inputs
            If String.IsNullOrWhiteSpace(shortCode) Then
                Throw New ArgumentException("ShortCode cannot be empty", NameOf(shortCode))
            End If
            If String.IsNullOrWhiteSpace(countryCode) Then
                Throw New ArgumentException("CountryCode cannot be empty", NameOf(countryCode))
            End If

            ' Validate required configuration
            Dim clientHandler As HttpClientHandler
            ' ShortCodeApiUrl always has a default, so in practice only a missing API key trips
            ' this check.
            If String.IsNullOrWhiteSpace(ShortCodeApiUrl) OrElse String.IsNullOrWhiteSpace(ShortCodeApiKey) Then
                Dim errorMessage = "Short Code API configuration is missing. Please configure ShortCodeApiUrl (or ShortCodeApi_GetAddressEndpoint) and ShortCodeApiKey (or ShortCodeApi_Key) in App.config/Web.config"
                SettingsService.LogException($"ShortCodeApiService.GetAddress: Configuration error - {errorMessage}")
                If Not _ConfigurationErrorShown Then
                    MessageBox.Show(errorMessage, "Short Code API Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    _ConfigurationErrorShown = True
                End If
                ' This is caught by the ConfigurationErrorsException handler below, logged a
                ' second time and rethrown unchanged.
                Throw New ConfigurationErrorsException(errorMessage)
            End If

            ' Trim and convert short code to uppercase
            shortCode = shortCode.Trim().ToUpper()

            ' Initialize SSL/TLS settings for each request to ensure settings are current
            InitializeSecuritySettings()

            ' Create HttpClientHandler with proxy configuration
            clientHandler = CreateHttpClientHandler()

            ' Create HttpClient with proxy-enabled handler
            Using client As New HttpClient(clientHandler)
                ' The Using disposes the client, and with it the handler it was constructed with,
                ' so no handler outlives the call.
                client.Timeout = TimeSpan.FromSeconds(ApiTimeoutSeconds)

                ' Add API key header
                client.DefaultRequestHeaders.Clear()
                client.DefaultRequestHeaders.Add("dotcom-api-key", ShortCodeApiKey)
                client.DefaultRequestHeaders.Accept.Add(New MediaTypeWithQualityHeaderValue("application/json"))

                ' Create request object with both ShortCode and CountryCode
                ' CountryCode is included for filtering/validation purposes
                Dim requestObj = New ShortCodeRequest() With {
                    .ShortCode = shortCode,
                    .CountryCode = countryCode.Trim().ToUpper()
                }

                ' Serialize request to JSON
                Dim jsonRequest = JsonConvert.SerializeObject(requestObj)
                Dim content As New StringContent(jsonRequest, System.Text.Encoding.UTF8, "application/json")

                ' Call API
                Dim response As HttpResponseMessage = Nothing
                Try
                    ' This blocks the calling thread for up to ApiTimeoutSeconds.
                    ' GetAwaiter().GetResult() rethrows the task's own exception rather than an
                    ' AggregateException. Connection failures such as HttpRequestException
                    ' therefore usually bypass this catch and land in the general handler at the
                    ' end. A timeout surfaces as TaskCanceledException, which is not in the
                    ' network list and gets the general message.
                    response = client.PostAsync(ShortCodeApiUrl, content).GetAwaiter().GetResult()
                Catch ex As AggregateException
                    SettingsService.LogException($"ShortCodeApiService.GetAddress: Network error - {ex.Message}{vbCrLf}{ex.StackTrace}")
                    If ex.InnerException IsNot Nothing Then
                        If TypeOf ex.InnerException Is HttpRequestException OrElse
                           TypeOf ex.InnerException Is Net.Sockets.SocketException OrElse
                           TypeOf ex.InnerException Is WebException Then
                            Dim networkErrorMessage = "Unable to connect to ShortCode API. Please check your network connection and try again."
                            If Not _NetworkErrorShown Then
                                MessageBox.Show($"{networkErrorMessage}{vbCrLf}This error may affect multiple shipments.", "Short Code API Network Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                _NetworkErrorShown = True
                            End If
                            ' A plain Exception thrown here is caught again by the outer general
                            ' handler. That handler logs it again and, since the type is plain
                            ' Exception, rethrows it with the general "Error retrieving address
                            ' information" message.
                            Throw New Exception(networkErrorMessage)
                        End If
                    End If
                    ' The rethrown AggregateException goes to the outer AggregateException
                    ' handler. Its inner type was already found not to be a network type, so the
                    ' caller gets the general message.
                    Throw
                End Try

                ' If we have a response, read the address from it
                If response IsNot Nothing Then
                    ' The fallback after the Using is reached only if response is still Nothing
                    ' here.
                    If response.IsSuccessStatusCode Then
                        Dim responseContent = response.Content.ReadAsStringAsync().GetAwaiter().GetResult()

                        ' Handle empty, null, or "{}" response
                        If String.IsNullOrWhiteSpace(responseContent) OrElse
                           responseContent.Trim().Equals("{}", StringComparison.OrdinalIgnoreCase) OrElse
                           responseContent.Trim().Equals("null", StringComparison.OrdinalIgnoreCase) Then
                            ' These bodies are answered without deserializing. They produce "No
                            ' address found" rather than the "No address data found" that a
                            ' deserialized empty object would give.
                            Return New GetAddressResponse() With {
                                .Success = False,
                                .Message = "No address found for the provided short code"
                            }
                        End If

                        ' Deserialize response
                        Dim apiResponse = JsonConvert.DeserializeObject(Of ShortCodeApiResponse)(responseContent)

                        ' Success depends only on Address1, QuadetroCity or CountryCode being
                        ' non-blank. A body carrying just a post code counts as no data. A body
                        ' carrying only countryCode "JO" succeeds with an empty address and city.
                        If apiResponse IsNot Nothing Then
                            ' Check if we have meaningful data
                            Dim hasData = Not String.IsNullOrWhiteSpace(apiResponse.Address1) OrElse
                                         Not String.IsNullOrWhiteSpace(apiResponse.QuadetroCity) OrElse
                                         Not String.IsNullOrWhiteSpace(apiResponse.CountryCode)

                            ' Build address from response fields
                            Dim postCodeStr = String.Empty
                            If Not String.IsNullOrWhiteSpace(apiResponse.PostCode) Then
                                postCodeStr = apiResponse.PostCode.Trim()
                            End If

                            ' Build full address from Address1 and Address2
                            ' Leave State empty to avoid conflicts with Rcpt_State
                            Dim fullAddress = String.Empty
                            ' The address is joined from the two lines. Address1 "Street 5" with
                            ' Address2 "Bldg 3" gives "Street 5, Bldg 3"; Address2 alone gives
                            ' "Bldg 3"; neither gives an empty string.
                            If Not String.IsNullOrWhiteSpace(apiResponse.Address1) Then
                                fullAddress = apiResponse.Address1
                            End If
                            If Not String.IsNullOrWhiteSpace(apiResponse.Address2) Then
                                If fullAddress <> String.Empty Then
                                    fullAddress += ", "
                                End If
                                fullAddress += apiResponse.Address2
                            End If

                            Return New GetAddressResponse() With {
                                .Success = hasData,
                                .Address = fullAddress,
                                .City = If(String.IsNullOrWhiteSpace(apiResponse.QuadetroCity), String.Empty, apiResponse.QuadetroCity),
                                .State = String.Empty, ' Leave empty to avoid conflict with Rcpt_State
                                .PostCode = postCodeStr,
                                .Message = If(hasData, "Address retrieved successfully", "No address data found")
                            }
                        Else
                            Return New GetAddressResponse() With {
                                .Success = False,
                                .Message = "No address found for the provided short code"
                            }
                        End If
                    Else
                        ' Handle API errors
                        Dim errorContent = String.Empty
                        Try
                            errorContent = response.Content.ReadAsStringAsync().GetAwaiter().GetResult()
                        Catch
                            ' The read failure text stands in for the body so that the status is
                            ' still logged.
                            errorContent = "Unable to read error response"
                        End Try

                        ' Produces, for example, "NotFound (404)", with the response body appended
                        ' on a new line when one was read.
                        Dim errorMessage = $"ShortCode GetAddress API Error: {response.StatusCode.ToString()} ({CInt(response.StatusCode).ToString()})"
                        If Not String.IsNullOrWhiteSpace(errorContent) Then
                            errorMessage += $"{vbCrLf}Response: {errorContent}"
                        End If

                        ' Log API error
                        SettingsService.LogException($"ShortCodeApiService.GetAddress: API Error - StatusCode={response.StatusCode.ToString()}, ErrorMessage={errorMessage}")

                        ' Handle specific status codes
                        If response.StatusCode = HttpStatusCode.NotFound Then
                            ' 404 is the only HTTP error returned as a normal result. Every other
                            ' status throws after being logged.
                            Return New GetAddressResponse() With {
                                .Success = False,
                                .Message = "Short code not found"
                            }
                        ElseIf response.StatusCode = HttpStatusCode.Unauthorized Then
                            Dim authErrorMessage = "Unable to authenticate with ShortCode API. Please try again."
                            ' This shares _NetworkErrorShown with the connection failures, so only
                            ' one of the two dialogs is ever shown per session.
                            If Not _NetworkErrorShown Then
                                MessageBox.Show($"{authErrorMessage}{vbCrLf}This error may affect multiple shipments.", "Short Code API Authentication Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                _NetworkErrorShown = True
                            End If
                            ' This and the two throws below are caught by the outer general
                            ' handler. The caller receives the general message, not these texts.
                            Throw New Exception(authErrorMessage)
                        ElseIf response.StatusCode = HttpStatusCode.BadRequest Then
                            Throw New Exception("Invalid request to ShortCode API. Please verify the short code and try again.")
                        Else
                            Throw New Exception("Error retrieving address information from ShortCode API. Please try again.")
                        End If
                    End If
                End If
            End Using
        Catch argEx As ArgumentException
            SettingsService.LogException($"ShortCodeApiService.GetAddress: ArgumentException - {argEx.Message}")
            Throw
        Catch configEx As ConfigurationErrorsException
            SettingsService.LogException($"ShortCodeApiService.GetAddress: ConfigurationErrorsException - {configEx.Message}")
            Throw
        Catch aggregateEx As AggregateException
            SettingsService.LogException($"ShortCodeApiService.GetAddress: AggregateException - {aggregateEx.Message}{vbCrLf}{aggregateEx.StackTrace}")
            If aggregateEx.InnerException IsNot Nothing Then
                If TypeOf aggregateEx.InnerException Is HttpRequestException OrElse
                   TypeOf aggregateEx.InnerException Is Net.Sockets.SocketException OrElse
                   TypeOf aggregateEx.InnerException Is WebException Then
                    Dim networkErrorMessage = "Unable to connect to ShortCode API. Please check your network connection and try again."
                    If Not _NetworkErrorShown Then
                        MessageBox.Show($"{networkErrorMessage}{vbCrLf}This error may affect multiple shipments.", "Short Code API Network Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        _NetworkErrorShown = True
                    End If
                    Throw New Exception(networkErrorMessage)
                End If
            End If
            Throw New Exception("Error retrieving address information. Please try again.")
        Catch ex As Exception
            SettingsService.LogException($"ShortCodeApiService.GetAddress: Exception - {ex.Message}{vbCrLf}{ex.StackTrace}")
            Dim logMessage As String
            ' Direct HttpRequestException, SocketException and WebException from PostAsync arrive
            ' here, and this is where their network dialog is normally shown.
            If TypeOf ex Is HttpRequestException OrElse
               TypeOf ex Is Net.Sockets.SocketException OrElse
               TypeOf ex Is WebException Then
                logMessage = "Unable to connect to ShortCode API. Please check your network connection and try again."
                If Not _NetworkErrorShown Then
                    MessageBox.Show($"{logMessage}{vbCrLf}This error may affect multiple shipments.", "Short Code API Network Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    _NetworkErrorShown = True
                End If
            Else
                logMessage = "Error retrieving address information. Please try again."
            End If
            Throw New Exception(logMessage)
        End Try

        ' Log fallback message if we reach here
        SettingsService.LogException("ShortCodeApiService.GetAddress: Fallback - Unable to retrieve address information")

        ' Reached only when the request completed without an exception yet produced no response
        ' object.
        Return New GetAddressResponse() With {
            .Success = False,
            .Message = "Unable to retrieve address information"
        }
    End Function

    ''' <summary>
    ''' Calls ShortCode API to validate the Short Code and get address information
    ''' The API filters results by both shortCode and countryCode - it returns only the record
    ''' matching both the ShortCode and CountryCode (from waybill's Rcpt_Country)
    ''' </summary>
    Public Shared Function ValidateShortCodeAndGetAddress(Waybill As WaybillRecord, ByRef AddressResponse As GetAddressResponse) As Boolean
        ' This method never throws; every failure, including a Nothing Waybill, returns False.
        ' AddressResponse is assigned only when GetAddress returns normally. On early returns and
        ' exceptions, the caller's previous value is left as it was.
        Try
            ' Progress is written through LogException as well, so the exception log also records
            ' normal calls.
            SettingsService.LogException($"ShortCodeApiService.ValidateShortCodeAndGetAddress: Starting - WaybillID={If(Waybill IsNot Nothing, Waybill.ID.ToString(), "Nothing")}, ShortCode={If(Waybill IsNot Nothing AndAlso Not String.IsNullOrEmpty(Waybill.ShortCode), Waybill.ShortCode, "Empty")}")

            ' Validate Short Code is not empty
            If String.IsNullOrEmpty(Waybill.ShortCode) OrElse String.IsNullOrEmpty(Waybill.ShortCode.Trim()) Then
                SettingsService.LogException("ShortCodeApiService.ValidateShortCodeAndGetAddress: ShortCode is empty")
                Return False
            End If

            ' Get CountryCode - required for the API call to filter and return the matching record
            Dim countryCode As String = Waybill.Rcpt_Country
            ' Only null or empty is rejected here. A whitespace-only country passes, makes
            ' GetAddress throw ArgumentException, and ends up as False in the catch below.
            If String.IsNullOrEmpty(countryCode) Then
                SettingsService.LogException("ShortCodeApiService.ValidateShortCodeAndGetAddress: CountryCode is empty")
                Return False
            End If

            ' Normalize ShortCode (uppercase, trimmed)
            Dim normalizedShortCode = Waybill.ShortCode.Trim().ToUpper()

            ' Call ShortCode API with both ShortCode and CountryCode
            ' The API filters and returns only the record that matches both criteria
            AddressResponse = GetAddress(normalizedShortCode, countryCode.Trim().ToUpper())

            ' If API call was successful and returned address data, Short Code is valid
            If AddressResponse IsNot Nothing AndAlso AddressResponse.Success Then
                SettingsService.LogException("ShortCodeApiService.ValidateShortCodeAndGetAddress: Success - Address retrieved")
                Return True
            End If

            SettingsService.LogException("ShortCodeApiService.ValidateShortCodeAndGetAddress: Failed - Address not found or invalid")
            Return False
        Catch ex As Exception
            SettingsService.LogException($"ShortCodeApiService.ValidateShortCodeAndGetAddress: Exception - {ex.Message}{vbCrLf}{ex.StackTrace}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends Short Code address information to recipient address fields in waybill
    ''' </summary>
    Public Shared Sub AppendAddressToWaybill(Waybill As WaybillRecord, AddressResponse As GetAddressResponse)
        ' Nothing happens unless AddressResponse.Success is True and Waybill is set. Rcpt_Country
        ' and Rcpt_State are never written. City and post code replace the existing values, while
        ' the address is prepended to the existing Rcpt_Addr1.
        Try
            If AddressResponse Is Nothing OrElse Not AddressResponse.Success Then
                Return
            End If

            If Waybill Is Nothing Then
                Return
            End If

            ' Update recipient address fields with address information from response
            ' Note: We don't update Rcpt_Country or Rcpt_State
            If Not String.IsNullOrEmpty(AddressResponse.Address) Then
                ' Append address to existing address if present
                If Not String.IsNullOrEmpty(Waybill.Rcpt_Addr1) Then
                    ' Example: response "Street 5" with existing "Near mall" gives "Street 5 ~
                    ' Near mall". Calling this twice with the same response prefixes the address a
                    ' second time.
                    Waybill.Rcpt_Addr1 = $"{AddressResponse.Address.Trim()} ~ {Waybill.Rcpt_Addr1.Trim()}"
                Else
                    Waybill.Rcpt_Addr1 = AddressResponse.Address.Trim()
                End If
            End If
            ' Update city with address response data if available
            If Not String.IsNullOrEmpty(AddressResponse.City) Then
                Waybill.Rcpt_City = AddressResponse.City.Trim()
            End If
            ' Update postcode with address response data if available
            If Not String.IsNullOrEmpty(AddressResponse.PostCode) Then
                Waybill.Rcpt_Zip = AddressResponse.PostCode.Trim()
            End If
        Catch ex As Exception
            SettingsService.LogException($"ShortCodeApiService.AppendAddressToWaybill: Exception - {ex.Message}{vbCrLf}{ex.StackTrace}")
            ' Unlike the validation method, failures here propagate to the caller after logging.
            Throw
        End Try
    End Sub

#End Region

#Region "Gateway API - System Codes"

    ''' <summary>
    ''' Calls Gateway API to fetch a short code setting value dynamically
    ''' </summary>
    ''' <param name="settingType">Setting type identifier</param>
    ''' <param name="settingKey">Setting key identifier (e.g., a country code such as "JO")</param>
    ''' <param name="settingID">Setting ID (e.g., 442 or 443)</param>
    ''' <param name="returnDefault">Return default value if code is not found</param>
    ''' <returns>The setting value as string, or Nothing on error</returns>
    Private Shared Function GetSettingFromGateway(settingType As Integer, settingKey As String, settingID As Integer, returnDefault As Boolean) As String
        ' The result has three forms. On every handled failure it is Nothing, and a dialog may be
        ' shown. A successful response whose data is missing or blank gives "0". Otherwise it is
        ' the data value as text. settingKey must not be Nothing: Trim would throw, and the outer
        ' catch would turn that into the general dialog and Nothing.
        Try
            ' Validate API configuration from App.config
            ' GatewayApi_Endpoint and ShortCodeApiKey should be set in App.config
            If String.IsNullOrWhiteSpace(GatewayApiBaseUrl) OrElse String.IsNullOrWhiteSpace(ShortCodeApiKey) Then
                SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: Gateway API not configured. BaseUrl or API Key is missing. BaseUrl={If(String.IsNullOrWhiteSpace(GatewayApiBaseUrl), "Empty", GatewayApiBaseUrl)}, Key={If(String.IsNullOrWhiteSpace(ShortCodeApiKey), "Empty", "Configured")}")

                ' Show user-friendly error message (only once per session)
                If Not _GatewayApiConfigErrorShown Then
                    MessageBox.Show("Gateway API configuration is missing or incomplete." & vbCrLf & vbCrLf &
                                  "Please check App.config and ensure the following settings are configured:" & vbCrLf &
                                  "1. GatewayApi_Endpoint (or GatewayApi_BaseUrl) - Gateway API Base URL" & vbCrLf &
                                  "2. ShortCodeApiKey (or ShortCodeApi_Key) - API Key for authentication" & vbCrLf & vbCrLf &
                                  "Current Status:" & vbCrLf &
                                  "- Base URL: " & If(String.IsNullOrWhiteSpace(GatewayApiBaseUrl), "NOT CONFIGURED", GatewayApiBaseUrl) & vbCrLf &
                                  "- API Key: " & If(String.IsNullOrWhiteSpace(ShortCodeApiKey), "NOT CONFIGURED", "Configured"),
                                  "Gateway API Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    _GatewayApiConfigErrorShown = True
                End If

                Return Nothing
            End If

            ' Initialize SSL/TLS settings for each request to ensure settings are current
            InitializeSecuritySettings()

            ' Gateway API endpoint with path parameters (settingKey and settingID)
            ' Format: {baseUrl}/{settingKey}/{settingID}
            Dim apiEndpoint = $"{GatewayApiBaseUrl.TrimEnd("/"c)}/{settingKey.Trim().ToUpper()}/{settingID.ToString()}"

            ' Create HttpClientHandler with proxy configuration
            Dim clientHandler As HttpClientHandler = CreateHttpClientHandler()

            ' Initialize SSL/TLS settings before creating HttpClient (ensures TLS protocol is set)
            InitializeSecuritySettings()

            ' Create HttpClient with proxy-enabled handler
            Using client As New HttpClient(clientHandler)
                client.Timeout = TimeSpan.FromSeconds(ApiTimeoutSeconds)

                ' Add API key to headers
                client.DefaultRequestHeaders.Clear()
                client.DefaultRequestHeaders.Add("dotcom-api-key", ShortCodeApiKey)

                ' Call Gateway API using GET method
                Dim response As HttpResponseMessage = Nothing
                Try
                    ' .Result wraps failures in AggregateException, so the first catch below is
                    ' the usual path for connection, TLS and timeout errors. The second catch sees
                    ' only exceptions raised without that wrapping.
                    response = client.GetAsync(apiEndpoint).Result
                Catch ex As AggregateException
                    ' Handle AggregateException wrapping (network/SSL errors are often wrapped)
                    Dim innerEx = ex.InnerException
                    Dim errorMessage = String.Empty
                    Dim errorDetailed = "AggregateException: " & ex.Message
                    If innerEx IsNot Nothing Then
                        errorDetailed += vbCrLf & "Inner Exception Type: " & innerEx.GetType().Name
                        errorDetailed += vbCrLf & "Inner Exception Message: " & innerEx.Message
                        If innerEx.InnerException IsNot Nothing Then
                            errorDetailed += vbCrLf & "Inner Exception (2): " & innerEx.InnerException.GetType().Name & " - " & innerEx.InnerException.Message
                        End If
                    End If
                    errorDetailed += vbCrLf & "Stack Trace: " & ex.StackTrace
                    SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: Exception Details - {errorDetailed}")
                    ' Also log SSL/TLS configuration
                    SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: SSL Protocol={ServicePointManager.SecurityProtocol.ToString()}, Certificate Validation Callback={If(ServicePointManager.ServerCertificateValidationCallback Is Nothing, "NULL", "SET")}")

                    ' Check for network/SSL related errors
                    If innerEx IsNot Nothing Then
                        ' The inner exception is classified by its type or by words in its
                        ' message. Any inner message containing, for example, "connection" or
                        ' "timeout" is treated as a network/SSL failure and returns Nothing
                        ' instead of being rethrown.
                        If TypeOf innerEx Is HttpRequestException OrElse
                           TypeOf innerEx Is Net.Sockets.SocketException OrElse
                           TypeOf innerEx Is WebException OrElse
                           TypeOf innerEx Is System.Security.Authentication.AuthenticationException OrElse
                           innerEx.Message.Contains("SSL", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("certificate", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("TLS", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("authentication", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("handshake", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("network", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("connection", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("timeout", StringComparison.OrdinalIgnoreCase) OrElse
                           innerEx.Message.Contains("could not be established", StringComparison.OrdinalIgnoreCase) Then
                            ' Determine error source for better troubleshooting
                            errorMessage = "Network or SSL certificate error while connecting to Gateway API." & vbCrLf & vbCrLf &
                                         "Error Details: " & innerEx.Message & vbCrLf &
                                         "Error Type: " & innerEx.GetType().Name & vbCrLf &
                                         "URL: " & apiEndpoint & vbCrLf & vbCrLf &
                                         "This may be due to:" & vbCrLf &
                                         "1. SSL certificate validation failure (certificate not trusted)" & vbCrLf &
                                         "2. Network connectivity issues" & vbCrLf &
                                         "3. Firewall or proxy blocking the connection" & vbCrLf &
                                         "4. Gateway API server is not accessible" & vbCrLf &
                                         "5. TLS/SSL protocol mismatch" & vbCrLf &
                                         "6. DNS resolution failure" & vbCrLf & vbCrLf &
                                         "Please check:" & vbCrLf &
                                         "- Network connection to Gateway API server" & vbCrLf &
                                         "- Firewall/proxy settings" & vbCrLf &
                                         "- Gateway API server status" & vbCrLf &
                                         "- SSL certificate validity" & vbCrLf &
                                         "- Can you access the URL in a browser?"

                            ' Show user-friendly error message (only once per session)
                            If Not _GatewayApiNetworkErrorShown Then
                                MessageBox.Show(errorMessage, "Gateway API Network/SSL Error",
                                              MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ' This flag is shared with the network branch of
                                ' IsShortCodeEnabled and IsShortCodeEnforced, so a dialog shown
                                ' here suppresses theirs.
                                _GatewayApiNetworkErrorShown = True
                            End If

                            Return Nothing
                        End If
                    End If
                    ' The rethrow leaves this Try entirely, skipping the sibling catch below, and
                    ' lands in the outer catch. The outer catch shows the general Gateway dialog
                    ' and returns Nothing. A timeout ("A task was canceled.") takes this path.
                    Throw ' Re-throw if it's not a network/SSL error
                Catch ex As Exception
                    ' Handle direct exceptions (might also be network/SSL errors)
                    If TypeOf ex Is HttpRequestException OrElse
                       TypeOf ex Is Net.Sockets.SocketException OrElse
                       TypeOf ex Is WebException OrElse
                       ex.Message.Contains("SSL", StringComparison.OrdinalIgnoreCase) OrElse
                       ex.Message.Contains("certificate", StringComparison.OrdinalIgnoreCase) OrElse
                       ex.Message.Contains("TLS", StringComparison.OrdinalIgnoreCase) OrElse
                       ex.Message.Contains("network", StringComparison.OrdinalIgnoreCase) OrElse
                       ex.Message.Contains("connection", StringComparison.OrdinalIgnoreCase) OrElse
                       ex.Message.Contains("timeout", StringComparison.OrdinalIgnoreCase) Then
                        SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: Network/SSL Error - {ex.Message}{vbCrLf}Exception Type: {ex.GetType().Name}{vbCrLf}{ex.StackTrace}")
                        ' Also log SSL/TLS configuration
                        SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: SSL Protocol={ServicePointManager.SecurityProtocol.ToString()}, Certificate Validation Callback={If(ServicePointManager.ServerCertificateValidationCallback Is Nothing, "NULL", "SET")}")

                        Dim errorMessage = "Network or SSL certificate error while connecting to Gateway API." & vbCrLf & vbCrLf &
                                         "Error Details: " & ex.Message & vbCrLf &
                                         "Error Type: " & ex.GetType().Name & vbCrLf &
                                         "URL: " & apiEndpoint & vbCrLf & vbCrLf &
                                         "This may be due to:" & vbCrLf &
                                         "1. SSL certificate validation failure (certificate not trusted)" & vbCrLf &
                                         "2. Network connectivity issues" & vbCrLf &
                                         "3. Firewall or proxy blocking the connection" & vbCrLf &
                                         "4. Gateway API server is not accessible" & vbCrLf &
                                         "5. TLS/SSL protocol mismatch" & vbCrLf & vbCrLf &
                                         "Please check:" & vbCrLf &
                                         "- Network connection to Gateway API server" & vbCrLf &
                                         "- Firewall/proxy settings" & vbCrLf &
                                         "- Gateway API server status" & vbCrLf &
                                         "- SSL certificate validity"

                        ' Show user-friendly error message
                        ' Only show once per session
                        If Not _GatewayApiNetworkErrorShown Then
                            MessageBox.Show(errorMessage, "Gateway API Network/SSL Error",
                                          MessageBoxButtons.OK, MessageBoxIcon.Error)
                            _GatewayApiNetworkErrorShown = True
                        End If

                        Return Nothing
                    End If
                    Throw ' Re-throw if it's not a network/SSL error
                End Try

                ' Read response content, handle empty responses gracefully
                ' Gateway API returns JSON or possibly plain text with just the value
                Dim responseContent As String = String.Empty
                Try
                    ' The body is read before the status check so that error bodies can be logged
                    ' and shown. A read failure is treated as an empty body.
                    responseContent = response.Content.ReadAsStringAsync().Result
                Catch ex As Exception
                    ' If reading response fails, treat as empty response
                    SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: Error reading response - {ex.Message}")
                    responseContent = String.Empty
                End Try

                ' Check if HTTP response is successful
                If response.IsSuccessStatusCode Then
                    ' Process the response content
                    Dim settingValue As String = String.Empty

                    ' Gateway API returns: {"success":1,"status":200,"message":"","data":"1","count":1,"exception":""}
                    ' Note: "exception" field is empty for success, non-empty for errors (with success=1)
                    Try
                        ' Json.NET stores JSON numbers as Long and JSON booleans as Boolean in
                        ' this dictionary, so CBool turns 1 into True and 0 into False. A success
                        ' value that CBool cannot convert throws, and the raw body is then
                        ' returned as the setting value by the catch below.
                        Dim jsonDict = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(responseContent)

                        ' Check success field
                        If jsonDict IsNot Nothing AndAlso jsonDict.ContainsKey("success") AndAlso CBool(jsonDict("success")) Then
                            ' Success = 1 - check exception field for errors
                            If jsonDict.ContainsKey("exception") Then
                                ' A non-blank "exception" with success=1 is treated as an error. A
                                ' missing or JSON-null exception field counts as no error.
                                Dim apiException As String = If(jsonDict("exception")?.ToString(), String.Empty)
                                If Not String.IsNullOrWhiteSpace(apiException) Then
                                    ' Non-empty exception with success=1 indicates an error
                                    SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: API returned exception - {apiException}")

                                    ' Show user-friendly error message (only once per session)
                                    If Not _GatewayApiResponseErrorShown Then
                                        MessageBox.Show("Gateway API returned an error." & vbCrLf & vbCrLf &
                                                      "API Exception: " & apiException & vbCrLf & vbCrLf &
                                                      "Please check:" & vbCrLf &
                                                      "1. API key is valid and has proper permissions" & vbCrLf &
                                                      "2. Setting ID and parameters are correct" & vbCrLf &
                                                      "3. Gateway API server logs for more details",
                                                      "Gateway API Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        _GatewayApiResponseErrorShown = True
                                    End If

                                    Return Nothing
                                End If
                            End If

                            ' Success with no exception - get value from data field
                            If jsonDict.ContainsKey("data") Then
                                Dim dataValue = jsonDict("data")
                                ' Numeric data 1 becomes "1". Boolean data true becomes "True",
                                ' which the callers accept as enabled. Nested object data becomes
                                ' its JSON text, which the callers treat as an invalid value.
                                settingValue = If(dataValue IsNot Nothing, dataValue.ToString(), String.Empty)
                            Else
                                settingValue = String.Empty
                            End If

                            ' If we got a successful response but no value, return default value "0"
                            If String.IsNullOrWhiteSpace(settingValue) Then
                                ' An empty value yields "0", so callers read the setting as off
                                ' without any error dialog.
                                settingValue = "0"
                            End If

                            Return settingValue
                        End If
                    Catch ex As Exception
                        ' JSON deserialization failed
                        ' If responseContent is not empty, treat it as a plain value (string format)
                        If Not String.IsNullOrWhiteSpace(responseContent) Then
                            ' Treat as plain string value
                            settingValue = responseContent.Trim().Trim(""""c)
                            ' A body that is not a JSON object, such as 1 or "1" in quotes, is
                            ' used directly as the value. Surrounding quotes are stripped, so "1"
                            ' in quotes becomes 1.
                            Return settingValue
                        Else
                            ' Empty response and deserialization failed - log and show error
                            SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: JSON deserialization error and empty response - {ex.Message}")
                            ' Show user-friendly error message (only once per session)
                            If Not _GatewayApiResponseErrorShown Then
                                MessageBox.Show("Gateway API returned an invalid response format." & vbCrLf & vbCrLf &
                                              "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                                              "Response received: " & If(String.IsNullOrWhiteSpace(responseContent), "Empty", responseContent) & vbCrLf & vbCrLf &
                                              "Please check:" & vbCrLf &
                                              "1. Gateway API server is responding correctly" & vbCrLf &
                                              "2. API endpoint URL is correct" & vbCrLf &
                                              "3. API version compatibility",
                                              "Gateway API Response Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                _GatewayApiResponseErrorShown = True
                            End If

                            ' Deserializing blank content either yields Nothing or throws. Only
                            ' the throwing case arrives here.
                            Return Nothing
                        End If
                    End Try

                    ' Empty response, no success flag or unexpected format
                    ' Log and show error to user
                    SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: Unexpected response format - {responseContent}")
                    ' Show user-friendly error message (only once per session)
                    If Not _GatewayApiResponseErrorShown Then
                        ' Reached when success is missing, false or null, or when the body
                        ' deserializes to Nothing.
                        MessageBox.Show("Gateway API returned an unexpected response format." & vbCrLf & vbCrLf &
                                      "Response received: " & If(String.IsNullOrWhiteSpace(responseContent), "Empty", responseContent) & vbCrLf & vbCrLf &
                                      "Expected format: JSON with 'success' and 'data' fields, or direct value (e.g., '1' or '0')" & vbCrLf & vbCrLf &
                                      "Please check:" & vbCrLf &
                                      "1. Gateway API server version" & vbCrLf &
                                      "2. API endpoint URL is correct" & vbCrLf &
                                      "3. API response format has changed",
                                      "Gateway API Response Format Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        _GatewayApiResponseErrorShown = True
                    End If

                    Return Nothing
                Else
                    ' HTTP response is not successful
                    SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: HTTP Error - StatusCode={CInt(response.StatusCode).ToString()}, Response={responseContent}")
                    ' Show user-friendly error message (only once per session)
                    If Not _GatewayApiResponseErrorShown Then
                        MessageBox.Show("Gateway API returned an HTTP error." & vbCrLf & vbCrLf &
                                      "HTTP Status Code: " & response.StatusCode.ToString() & " (" & CInt(response.StatusCode).ToString() & ")" & vbCrLf & vbCrLf &
                                      "Response: " & If(String.IsNullOrWhiteSpace(responseContent), "Empty", responseContent) & vbCrLf & vbCrLf &
                                      "Please check:" & vbCrLf &
                                      "1. API endpoint URL is correct" & vbCrLf &
                                      "2. API key is valid" & vbCrLf &
                                      "3. Gateway API server is running" & vbCrLf &
                                      "4. Request parameters are correct",
                                      "Gateway API HTTP Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        _GatewayApiResponseErrorShown = True
                    End If

                    Return Nothing
                End If

            End Using

        Catch ex As Exception
            ' Log exception for debugging
            SettingsService.LogException($"ShortCodeApiService.GetSettingFromGateway: Exception - {ex.Message}{vbCrLf}{ex.StackTrace}")

            ' Show user-friendly error message (only once per session)
            If Not _GatewayApiExceptionShown Then
                MessageBox.Show("Unexpected error while calling Gateway API." & vbCrLf & vbCrLf &
                              "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                              "Please check:" & vbCrLf &
                              "1. Gateway API configuration in App.config" & vbCrLf &
                              "2. Network connectivity" & vbCrLf &
                              "3. SSL certificate validation" & vbCrLf &
                              "4. Gateway API server status",
                              "Gateway API Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _GatewayApiExceptionShown = True
            End If

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks if Short Code is enabled for a specific country
    ''' 
    ''' Calls the Gateway API with settingType=2, settingID=442
    ''' and settingKey = country code.
    ''' 
    ''' Business Logic:
    ''' - API failure, empty value or value "0": return false (Short Code not enabled)
    ''' - Value "1" (or "true"): return true (Short Code is enabled)
    ''' </summary>
    ''' <param name="countryCode">Country code to check if Short Code is enabled (used as settingKey)</param>
    ''' <returns>True if the setting value is "1", False otherwise or if any exception occurs</returns>
    Public Shared Function IsShortCodeEnabled(countryCode As String) As Boolean
        ' Never throws. Any failure, a blank country or an unrecognized value gives False. Only
        ' "1" after trimming, in any numeric form that parses to 1, or "true" in any case, gives
        ' True.
        Try
            SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnabled: Starting - CountryCode={If(String.IsNullOrWhiteSpace(countryCode), "Empty", countryCode)}")

            If String.IsNullOrWhiteSpace(countryCode) Then
                Return False
            End If

            ' Call Gateway API with settingType=2 and settingID=442
            Dim shortCodeEnabledEnforcementSettingID As Integer = 442
            ' settingType 2 and returnDefault True are passed as they stand. The request itself is
            ' built only from the country and the setting ID.
            Dim settingValue = GetSettingFromGateway(2, countryCode.Trim().ToUpper(), shortCodeEnabledEnforcementSettingID, True)

            ' If API call returned null (API failure), log and show error - don't assume value
            If settingValue Is Nothing Then
                SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnabled: API call failed for CountryCode={countryCode}")
                ' Show user-friendly error message (only once per session) if not already shown by GetSettingFromGateway
                If Not _GatewayApiResponseErrorShown Then
                    ' Only the response flag is checked here. After GetSettingFromGateway has
                    ' shown a network, configuration or general dialog, this dialog can still
                    ' appear once.
                    MessageBox.Show($"Unable to retrieve Short Code ENABLED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                                  "The Gateway API did not return a valid response." & vbCrLf & vbCrLf &
                                  "Please check:" & vbCrLf &
                                  "1. Gateway API configuration in App.config (GatewayApi_Endpoint, GatewayApi_Key)" & vbCrLf &
                                  "2. Network connectivity to the Gateway API server" & vbCrLf &
                                  "3. Gateway API server status",
                                  "Short Code Enabled Setting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    _GatewayApiResponseErrorShown = True
                End If
                Return False
            End If

            ' If value is empty or whitespace → Short Code not enabled
            If String.IsNullOrWhiteSpace(settingValue) Then
                Return False
            End If

            ' Parse value: "1" = enabled, any other number = not enabled
            Dim settingIntValue As Integer = 0
            ' Examples: "01" parses to 1 and gives True. "2" and "-1" give False. " 1 " is trimmed
            ' and gives True.
            If Integer.TryParse(settingValue.Trim(), settingIntValue) Then
                Return settingIntValue = 1 ' Returns True if value is "1" (enabled)
            End If

            ' If value is not numeric, it might be a string "true"/"false" or invalid
            If String.Equals(settingValue.Trim(), "true", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If

            ' Invalid value format - log warning and treat as disabled (safe default)
            SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnabled: Invalid setting value format '{settingValue}' for CountryCode={countryCode} (treating as disabled)")
            Return False

        Catch ex As Exception
            ' Log the exception for debugging
            ' Any exception indicates a failure in checking the setting - treat as error, don't assume value
            Dim errorMessage = $"Error checking if Short Code is enabled for country: {countryCode} - {ex.Message}"
            ' GetSettingFromGateway handles its own failures, so exceptions reaching here come
            ' from this method's own steps, such as the logging calls.
            SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnabled: Exception - {errorMessage}{vbCrLf}{ex.StackTrace}")

            ' Any exception means we cannot determine the setting value - show error to user and treat as disabled
            ' Show user-friendly error message (only once per session) if not already shown
            ' Check if error is network/SSL related or configuration related
            Dim shouldShowError As Boolean = False
            Dim errorMsg As String = String.Empty
            Dim errorTitle As String = "Short Code Enabled Setting Error"

            ' Check if error is network related (only show once under "Short Code Enabled - Network Error")
            If TypeOf ex Is HttpRequestException OrElse
               TypeOf ex Is Net.Sockets.SocketException OrElse
               TypeOf ex Is WebException OrElse
               ex.Message.Contains("network", StringComparison.OrdinalIgnoreCase) OrElse
               ex.Message.Contains("connection", StringComparison.OrdinalIgnoreCase) OrElse
               ex.Message.Contains("timeout", StringComparison.OrdinalIgnoreCase) Then
                ' Each category is shown at most once per session and shares its flag with
                ' GetSettingFromGateway.
                If Not _GatewayApiNetworkErrorShown Then
                    errorMsg = $"Network error while retrieving Short Code ENABLED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                                            "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                                            "Please check:" & vbCrLf &
                                            "1. Network connectivity to Gateway API server" & vbCrLf &
                                            "2. Internet connection is active" & vbCrLf &
                                            "3. Firewall/proxy settings allow connection" & vbCrLf &
                                            "4. Gateway API server is accessible"
                    errorTitle = "Short Code Enabled - Network Error"
                    shouldShowError = True
                    ' Set flag so we don't show the network error again
                    _GatewayApiNetworkErrorShown = True
                End If
            ElseIf ex.Message.Contains("configuration", StringComparison.OrdinalIgnoreCase) OrElse
                   ex.Message.Contains("config", StringComparison.OrdinalIgnoreCase) OrElse
                   ex.Message.Contains("endpoint", StringComparison.OrdinalIgnoreCase) OrElse
                   ex.Message.Contains("api key", StringComparison.OrdinalIgnoreCase) OrElse
                   String.IsNullOrWhiteSpace(GatewayApiBaseUrl) OrElse
                   String.IsNullOrWhiteSpace(ShortCodeApiKey) Then
                ' Configuration error - show only once per session under "Short Code Enabled - Configuration Error"
                If Not _GatewayApiConfigErrorShown Then
                    ' While the API key or base URL is blank, every non-network exception lands in
                    ' this configuration branch, whatever its message.
                    errorMsg = $"Configuration error while retrieving Short Code ENABLED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                                                "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                                                "Please check Gateway API configuration in App.config:" & vbCrLf &
                                                "1. GatewayApi_Endpoint (or GatewayApi_BaseUrl) - Must be set to Gateway API Base URL" & vbCrLf &
                                                "2. ShortCodeApiKey (or ShortCodeApi_Key) - Must be set to valid API key"
                    errorTitle = "Short Code Enabled - Configuration Error"
                    shouldShowError = True
                    ' Set flag so we don't show the configuration error again for the same session
                    _GatewayApiConfigErrorShown = True
                End If
            Else
                ' General error - show only once per session if not already shown by GetSettingFromGateway
                If Not _GatewayApiExceptionShown Then
                    errorMsg = $"Error retrieving Short Code ENABLED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                      "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                      "Please check:" & vbCrLf &
                      "1. Gateway API configuration in App.config:" & vbCrLf &
                      "   - GatewayApi_Endpoint (or GatewayApi_BaseUrl)" & vbCrLf &
                      "   - ShortCodeApiKey (or ShortCodeApi_Key)" & vbCrLf &
                      "2. Network connectivity to the Gateway API server" & vbCrLf &
                      "3. Gateway API server is running and accessible" & vbCrLf &
                      "4. Firewall/proxy settings allow connection to Gateway API"
                    errorTitle = "Short Code Enabled - Error"
                    shouldShowError = True
                    ' Set flag so we don't show error again for the same issue
                    _GatewayApiExceptionShown = True
                End If
            End If

            If shouldShowError Then
                MessageBox.Show(errorMsg,
                              errorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Every failure returns False, so a lookup that cannot be completed reads as not
            ' enabled.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks if Short Code is enforced for a specific country
    ''' 
    ''' Calls the Gateway API with settingType=2, settingID=443
    ''' and settingKey = country code.
    ''' 
    ''' Business Logic:
    ''' - API failure, empty value or value "0": return false (Short Code not enforced)
    ''' - Value "1" (or "true"): return true (Short Code is enforced)
    ''' </summary>
    ''' <param name="countryCode">Country code to check if Short Code is enforced (used as settingKey)</param>
    ''' <returns>True if the setting value is "1" (enforced), False otherwise or if any exception occurs</returns>
    Public Shared Function IsShortCodeEnforced(countryCode As String) As Boolean
        ' Mirrors IsShortCodeEnabled for setting ID 443. It never throws, and it returns True only
        ' for "1" or "true".
        Try
            SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnforced: Starting - CountryCode={If(String.IsNullOrWhiteSpace(countryCode), "Empty", countryCode)}")

            If String.IsNullOrWhiteSpace(countryCode) Then
                Return False
            End If

            ' Call Gateway API with settingType=2 and settingID=443
            Dim chpRestrictionSettingID As Integer = 443
            ' settingType 2 and returnDefault True are passed as they stand. Only the country and
            ' the ID reach the request.
            Dim settingValue = GetSettingFromGateway(2, countryCode.Trim().ToUpper(), chpRestrictionSettingID, True)

            ' If API call returned null (API failure), log and show error - don't assume value
            If settingValue Is Nothing Then
                SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnforced: API call failed for CountryCode={countryCode}")
                ' Show user-friendly error message (only once per session) if not already shown by GetSettingFromGateway
                If Not _GatewayApiResponseErrorShown Then
                    ' Only the response flag is checked, so this can appear once even after
                    ' another Gateway dialog has been shown.
                    MessageBox.Show($"Unable to retrieve Short Code ENFORCED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                                  "The Gateway API did not return a valid response." & vbCrLf & vbCrLf &
                                  "Please check:" & vbCrLf &
                                  "1. Gateway API configuration in App.config (GatewayApi_Endpoint, GatewayApi_Key)" & vbCrLf &
                                  "2. Network connectivity to the Gateway API server" & vbCrLf &
                                  "3. Gateway API server status",
                                  "Short Code Enforced Setting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    _GatewayApiResponseErrorShown = True
                End If
                Return False
            End If

            ' If value is empty or whitespace → Short Code not enforced
            If String.IsNullOrWhiteSpace(settingValue) Then
                Return False
            End If

            ' Parse value: "1" = Short Code is enforced, any other number = not enforced
            Dim settingIntValue As Integer = 0
            ' Examples: "1" and " 01 " give True. "0" and "2" give False.
            If Integer.TryParse(settingValue.Trim(), settingIntValue) Then
                Return settingIntValue = 1 ' Returns True if value is "1" (enforced), False otherwise (not enforced)
            End If

            ' If value is not numeric, it might be a string "true"/"false" or invalid
            If String.Equals(settingValue.Trim(), "true", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If

            ' Invalid value format - log warning and treat as disabled (safe default)
            SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnforced: Invalid setting value format '{settingValue}' for CountryCode={countryCode} (treating as disabled)")
            Return False

        Catch ex As Exception
            ' Log the exception for debugging
            ' Any exception indicates a failure in checking the setting - treat as error, don't assume value
            Dim errorMessage = $"Error checking if Short Code is enforced for country: {countryCode} - {ex.Message}"
            SettingsService.LogException($"ShortCodeApiService.IsShortCodeEnforced: Exception - {errorMessage}{vbCrLf}{ex.StackTrace}")

            ' Any exception means we cannot determine the setting value - show error to user and treat as not enforced
            ' Show user-friendly error message (only once per session) if not already shown
            ' Check if error is network/SSL related or configuration related
            Dim shouldShowError As Boolean = False
            Dim errorMsg As String = String.Empty
            Dim errorTitle As String = "Short Code Enforced Setting Error"

            ' Check if error is network related (only show once under "Short Code Enforced - Network Error")
            If TypeOf ex Is HttpRequestException OrElse
               TypeOf ex Is Net.Sockets.SocketException OrElse
               TypeOf ex Is WebException OrElse
               ex.Message.Contains("network", StringComparison.OrdinalIgnoreCase) OrElse
               ex.Message.Contains("connection", StringComparison.OrdinalIgnoreCase) OrElse
               ex.Message.Contains("timeout", StringComparison.OrdinalIgnoreCase) Then
                If Not _GatewayApiNetworkErrorShown Then
                    errorMsg = $"Network error while retrieving Short Code ENFORCED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                                            "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                                            "Please check:" & vbCrLf &
                                            "1. Network connectivity to Gateway API server" & vbCrLf &
                                            "2. Internet connection is active" & vbCrLf &
                                            "3. Firewall/proxy settings allow connection" & vbCrLf &
                                            "4. Gateway API server is accessible"
                    errorTitle = "Short Code Enforced - Network Error"
                    shouldShowError = True
                    ' Set flag so we don't show the network error again
                    _GatewayApiNetworkErrorShown = True
                End If
            ElseIf ex.Message.Contains("configuration", StringComparison.OrdinalIgnoreCase) OrElse
                   ex.Message.Contains("config", StringComparison.OrdinalIgnoreCase) OrElse
                   ex.Message.Contains("endpoint", StringComparison.OrdinalIgnoreCase) OrElse
                   ex.Message.Contains("api key", StringComparison.OrdinalIgnoreCase) OrElse
                   String.IsNullOrWhiteSpace(GatewayApiBaseUrl) OrElse
                   String.IsNullOrWhiteSpace(ShortCodeApiKey) Then
                ' Configuration error - show only once per session under "Short Code Enforced - Configuration Error"
                If Not _GatewayApiConfigErrorShown Then
                    errorMsg = $"Configuration error while retrieving Short Code ENFORCED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                                                "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                                                "Please check Gateway API configuration in App.config:" & vbCrLf &
                                                "1. GatewayApi_Endpoint (or GatewayApi_BaseUrl) - Must be set to Gateway API Base URL" & vbCrLf &
                                                "2. ShortCodeApiKey (or ShortCodeApi_Key) - Must be set to valid API key"
                    errorTitle = "Short Code Enforced - Configuration Error"
                    shouldShowError = True
                    ' Set flag so we don't show the configuration error again for the same session
                    _GatewayApiConfigErrorShown = True
                End If
            Else
                ' General error - show only once per session if not already shown by GetSettingFromGateway
                If Not _GatewayApiExceptionShown Then
                    errorMsg = $"Error retrieving Short Code ENFORCED setting for country '{countryCode}'." & vbCrLf & vbCrLf &
                      "Error Details: " & ex.Message & vbCrLf & vbCrLf &
                      "Please check:" & vbCrLf &
                      "1. Gateway API configuration in App.config:" & vbCrLf &
                      "   - GatewayApi_Endpoint (or GatewayApi_BaseUrl)" & vbCrLf &
                      "   - ShortCodeApiKey (or ShortCodeApi_Key)" & vbCrLf &
                      "2. Network connectivity to the Gateway API server" & vbCrLf &
                      "3. Gateway API server is running and accessible" & vbCrLf &
                      "4. Firewall/proxy settings allow connection to Gateway API"
                    errorTitle = "Short Code Enforced - Error"
                    shouldShowError = True
                    ' Set flag so we don't show error again for the same session
                    _GatewayApiExceptionShown = True
                End If
            End If

            If shouldShowError Then
                MessageBox.Show(errorMsg,
                              errorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Every failure returns False, so a lookup that cannot be completed reads as not
            ' enforced.
            Return False
        End Try
    End Function

#End Region

End Class
End Namespace
