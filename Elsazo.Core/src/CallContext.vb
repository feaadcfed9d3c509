Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.Threading
Imports System.Web

''' <summary>
''' Who made the current call and from where. It is put in place by CallContextInsertHttpModule
''' (web request), sent as the "callContext" header by CallContextMessageInspector (WCF) and set on
''' the thread by CoreClient (in-process call); ActionLog copies it into each log record.
''' </summary>
<Serializable(), DataContract()> _
Public Class CallContext

    <DataMember()> _
    Public Property ClientIpAsString As String
    <DataMember()> _
    Public Property ClientUserAgent As String
    <DataMember()> _
    Public Property ClientUserId As String
    <DataMember()> _
    Public Property ClientRawUrl As String
    <DataMember()> _
    Public Property CorrelationId As String
    <DataMember()> _
    Public Property AppName As String
    <DataMember()> _
    Public Property ServerName As String
    <DataMember()> _
    Public Property ClientUserInfo As IDictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' The context of the web request, else the one that came with the WCF message, else the one
    ''' CoreClient set on this thread; Nothing when there is none.
    ''' </summary>
    Public Shared ReadOnly Property Current As CallContext
        Get
            If HttpContext.Current IsNot Nothing AndAlso HttpContext.Current.Items.Contains("CallContext") Then
                Return HttpContext.Current.Items("CallContext")
            End If
            If OperationContext.Current IsNot Nothing Then
                Dim headerIndex = OperationContext.Current.IncomingMessageHeaders.FindHeader("callContext", "ns")
                If headerIndex >= 0 Then
                    Return OperationContext.Current.IncomingMessageHeaders.GetHeader(Of CallContext)(headerIndex)
                End If
            End If
            Return TryCast(Thread.GetData(Thread.GetNamedDataSlot("callContext")), CallContext)
        End Get
    End Property

    ''' <summary>
    ''' Built once per web request, after authentication, so the user is known.
    ''' </summary>
    Public Shared Function Create(ByVal Context As HttpContext) As CallContext
        Dim cc As New CallContext
        cc.ClientIpAsString = Context.Request.UserHostAddress
        cc.ClientUserAgent = Context.Request.UserAgent
        cc.ClientRawUrl = Context.Request.RawUrl
        If Context.User IsNot Nothing AndAlso Context.User.Identity IsNot Nothing Then
            cc.ClientUserId = Context.User.Identity.Name
        End If
        cc.CorrelationId = Guid.NewGuid().ToString("N")
        cc.AppName = Context.Request.ApplicationPath
        cc.ServerName = Environment.MachineName
        Return cc
    End Function

End Class
