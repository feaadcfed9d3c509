Imports System.Configuration
Imports System.Xml
Imports System.IO

''' <summary><para>Reflection based logger that logs information to Log4Net file logger.</para>
''' <para>Supports elasticsearch logging using Elsazo.Logging extension from NuGet. No reference to Module is necessary</para></summary>
Public Class CoreLogger
    Implements ILogger

#Region " Fields "

    ''' <summary>
    ''' Shared by all overloads. Once set, later Configure calls do nothing. A logger obtained
    ''' before configuration holds Nothing and drops every message.
    ''' </summary>
    Private Shared _loggeravailable As Boolean

    Private _log4netlogger As Object

#End Region

#Region " Methods "

    ''' <summary>Configure log4net based on a configuration xml file. Subsequent calls are ignored.</summary>
    Public Shared Sub Configure(ByVal ConfigFilePath As String)

        If (_loggeravailable) Then Return

        ' log4net is found by name. When it is absent, Configure returns silently and the flag
        ' stays False.
        Dim log4NetXmlConfigType As Type = Type.GetType("log4net.Config.XmlConfigurator, log4net", False, True)

        If (log4NetXmlConfigType Is Nothing) Then Return

        Dim configFileInfo As New FileInfo(ConfigFilePath)
        ' ConfigureAndWatch also reloads the configuration when the file changes.
        Dim methodInfo = log4NetXmlConfigType.GetMethod("ConfigureAndWatch", New Type() {configFileInfo.GetType}.ToArray)

        methodInfo.Invoke(Nothing, New Object() {configFileInfo})
        ' The flag is set only after Invoke succeeds. If Invoke throws, a
        ' TargetInvocationException propagates and later Configure calls will try again.
        _loggeravailable = True

        [Get](GetType(CoreLogger)).Info(String.Format("CoreLogger configured and started successfully using '{0}'.", ConfigFilePath))
    End Sub

    ''' <summary>Configure log4net based on a configuration xml stream. Subsequent calls are ignored.</summary>
    Public Shared Sub Configure(ByVal ConfigStream As Stream)

        If (_loggeravailable) Then Return

        Dim log4NetXmlConfigType As Type = Type.GetType("log4net.Config.XmlConfigurator, log4net", False, True)

        If (log4NetXmlConfigType Is Nothing) Then Return

        Dim methodInfo = log4NetXmlConfigType.GetMethod("Configure", New Type() {GetType(Stream)})

        methodInfo.Invoke(Nothing, New Object() {ConfigStream})

        _loggeravailable = True

        [Get](GetType(CoreLogger)).Info("CoreLogger configured and started successfully using IO Stream.")
    End Sub

    ''' <summary>Configure log4net based on the relevant settings in the app.config. NOTE: log4net configuration nodes 
    ''' and many log4net configuration options are not supported in app.config. See log4net documentation for information
    ''' on file-based configuration or use the 'Configure(ByVal ConfigFilePath As String)' overload instead. Subsequent 
    ''' calls are ignored.</summary>
    Public Shared Sub Configure()

        If (_loggeravailable) Then Return

        Dim log4NetXmlConfigType As Type = Type.GetType("log4net.Config.XmlConfigurator, log4net", False, True)

        If (log4NetXmlConfigType Is Nothing) Then Return

        Dim methodInfo = log4NetXmlConfigType.GetMethod("Configure", Type.EmptyTypes)

        methodInfo.Invoke(Nothing, Nothing)

        _loggeravailable = True

        [Get](GetType(CoreLogger)).Info("CoreLogger configured and started successfully using app.config.")
    End Sub

    ''' <summary>Configure log4net based on the relevant settings in the app.config. NOTE: log4net configuration nodes 
    ''' and many log4net configuration options are not supported in app.config. See log4net documentation for information
    ''' on file-based configuration or use the 'Configure(ByVal ConfigFilePath As String)' overload instead. Subsequent 
    ''' calls are ignored.</summary>
    <Obsolete("Please use the Configure() method, which will automatically configure log4net based on app.config")> _
    Public Shared Sub ConfigureFromAppConfig()

        If (_loggeravailable) Then Return

        Dim log4NetXmlConfigType As Type = Type.GetType("log4net.Config.XmlConfigurator, log4net", False, True)

        If (log4NetXmlConfigType Is Nothing) Then Return

        Dim methodInfo = log4NetXmlConfigType.GetMethod("Configure", Type.EmptyTypes)

        methodInfo.Invoke(Nothing, Nothing)

        _loggeravailable = True

        [Get](GetType(CoreLogger)).Info("CoreLogger configured and started successfully using app.config.")
    End Sub

    ''' <summary>Creates a new ILogger instance from the input type. Logs on Core namespace if log4net is not referenced, on log4net without file or elasticsearch if appenders not configured.</summary>
    Public Shared Function [Get](ByVal Type As Type) As ILogger
        ' Type.ToString gives the namespace-qualified name, for example "Elsazo.Core.CoreLogger".
        Return [Get](Type.ToString)
    End Function

    ''' <summary>Creates a new ILogger instance from a string name. Logs on Core namespace if log4net is not referenced, on log4net without file or elasticsearch if appenders not configured.</summary>
    Public Shared Function [Get](ByVal Name As String) As ILogger

        If (_loggeravailable) Then

            ' The type is looked up on every call. If it is missing, the returned logger holds
            ' Nothing and drops messages.
            Dim log4NetLogManagerType As Type = Type.GetType("log4net.LogManager, log4net", False, True)

            Dim log4NetLogger As Object = Nothing
            If (log4NetLogManagerType IsNot Nothing) Then
                Dim paramTypes() As Type = New Type() {Name.GetType}.ToArray
                Dim methodInfo = log4NetLogManagerType.GetMethod("GetLogger", paramTypes)
                log4NetLogger = methodInfo.Invoke(Nothing, New Object() {Name})
            End If

            Return New CoreLogger(log4NetLogger)

        Else

            Return New CoreLogger(Nothing)

        End If

    End Function

    ''' <summary>
    ''' Instances are created only through Get.
    ''' </summary>
    Private Sub New(ByVal Logger As Object)

        _log4netlogger = Logger

    End Sub

#End Region

#Region " ILogger Methods "

    Public Sub [Error](ByVal Message As Object) Implements ILogger.Error
        If (_log4netlogger Is Nothing) Then Return
        ' This call is late-bound (this file does not set Option Strict On). It resolves to the
        ' log4net logger's method at run time.
        _log4netlogger.Error(TryGetActionLog(Message))
    End Sub

    Public Sub [Error](ByVal Message As Object, ByVal Exception As System.Exception) Implements ILogger.Error
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Error(TryGetActionLog(Message), Exception)
    End Sub

    Public Sub Info(ByVal Message As Object) Implements ILogger.Info
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Info(TryGetActionLog(Message))
    End Sub

    Public Sub Info(ByVal Message As Object, ByVal Exception As System.Exception) Implements ILogger.Info
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Info(TryGetActionLog(Message), Exception)
    End Sub

    Public Sub Warn(ByVal Message As Object) Implements ILogger.Warn
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Warn(TryGetActionLog(Message))
    End Sub

    Public Sub Warn(ByVal Message As Object, ByVal Exception As System.Exception) Implements ILogger.Warn
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Warn(TryGetActionLog(Message), Exception)
    End Sub

    Public Sub Fatal(ByVal Message As Object) Implements ILogger.Fatal
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Fatal(TryGetActionLog(Message))
    End Sub

    Public Sub Fatal(ByVal Message As Object, ByVal Exception As System.Exception) Implements ILogger.Fatal
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Fatal(TryGetActionLog(Message), Exception)
    End Sub

    Public Sub Debug(ByVal Message As Object) Implements ILogger.Debug
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Debug(TryGetActionLog(Message))
    End Sub

    Public Sub Debug(ByVal Message As Object, ByVal Exception As System.Exception) Implements ILogger.Debug
        If (_log4netlogger Is Nothing) Then Return
        _log4netlogger.Debug(TryGetActionLog(Message), Exception)
    End Sub

#End Region

#Region " Private Helpers "

    Private Function TryGetActionLog(ByVal Message As Object) As Object
        Try
            ' String messages are wrapped in an ActionLog carrying the current CallContext. Other
            ' objects pass through unchanged, and any failure while wrapping falls back to the raw
            ' message.
            If (TypeOf Message Is String AndAlso
                CallContext.Current IsNot Nothing) Then Return New ActionLog("Unavailable", CallContext.Current) With {.Message = CStr(Message)}
            Return Message
        Catch ex As Exception
            Return Message
        End Try
    End Function

#End Region

End Class
