' Stores a CallContext built from each ASP.NET request in HttpContext.Items under "CallContext",
' once the request has been authenticated.
Imports System.Web

Public Class CallContextInsertHttpModule
    Implements IHttpModule

    Public Sub Init(context As System.Web.HttpApplication) Implements IHttpModule.Init
        AddHandler context.PostAuthenticateRequest, AddressOf InsertCallContext
    End Sub

    Private Sub InsertCallContext(sender As System.Object, e As System.EventArgs)
        Dim context As HttpContext = DirectCast(sender, HttpApplication).Context

        ' Items.Add throws if "CallContext" was already added earlier in the request.
        context.Items.Add("CallContext", CallContext.Create(context))
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub
End Class
