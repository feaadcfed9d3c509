''' <summary>
''' Records one logged action. Each instance gets a new reference, a creation time and the machine
''' name. The second constructor also copies request details from a CallContext when one is given.
''' Callers then fill in the action name, parameters and message, and ToString joins every field
''' with colons into one line.
''' </summary>
Public Class ActionLog

    Public Sub New(Source As String)
        ' The "N" format gives 32 hex digits with no hyphens, so the reference holds no colon that
        ' could break the colon-separated ToString output.
        _reference = Guid.NewGuid().ToString("N")
        _source = Source
        ' Local server time, not UTC, taken once at construction.
        _ts = System.DateTime.Now
        Me.HostName = Environment.MachineName
    End Sub

    Public Sub New(Source As String, CallContext As CallContext)
        Me.New(Source)

        ' With no context, all client fields stay Nothing and ClientUserInfo stays empty.
        If CallContext Is Nothing Then Return

        ClientIp = CallContext.ClientIpAsString
        ClientUserAgent = CallContext.ClientUserAgent
        ClientUserId = CallContext.ClientUserId
        ClientRawUrl = CallContext.ClientRawUrl
        CorrelationId = CallContext.CorrelationId
        AppName = CallContext.AppName
        ServerName = CallContext.ServerName

        If CallContext.ClientUserInfo IsNot Nothing Then
            For Each kvp In CallContext.ClientUserInfo
                ' Entries with a Nothing value are dropped. The rest are stored as strings through
                ' the indexer, so a repeated key keeps the last value.
                If kvp.Value Is Nothing Then Continue For
                Me.ClientUserInfo(kvp.Key) = kvp.Value.ToString
            Next
        End If

    End Sub

    Private ReadOnly _reference As String

    Public ReadOnly Property Reference As String
        Get
            Return _reference
        End Get
    End Property

    Private ReadOnly _source As String

    Public ReadOnly Property Source As String
        Get
            Return _source
        End Get
    End Property

    Private ReadOnly _ts As DateTime

    Public ReadOnly Property TS As DateTime
        Get
            Return _ts
        End Get
    End Property

    Public Property CorrelationId As String

    Public Property Message As String

    Public Property ActionName As String

    Public Property ActionParameters As String() = New String() {}

    Public Property ClientIp As String

    Public Property ClientUserId As String

    Public Property ClientUserAgent As String

    Public Property ClientRawUrl As String

    Public Property ClientUserInfo As IDictionary(Of String, String) = New Dictionary(Of String, String)()

    Public Property HostName As String

    Public Property AppName As String

    Public Property ServerName As String

    Public Overrides Function ToString() As String
        Try
            ' Nothing strings join as empty text, so missing fields leave adjacent colons. If
            ' ActionParameters was set to Nothing, String.Join throws and the catch returns
            ' Message alone.
            Return Reference + ":" + CorrelationId + ":" + Source + ":" + ActionName + ":" + ClientIp + ":" + ClientUserId + ":" + ClientUserAgent + ":" + ClientRawUrl + ":" + AppName + ":" + ServerName + ":" + Message + ":" + String.Join("~", ActionParameters)
        Catch ex As Exception
            Return Message
        End Try
    End Function

End Class
