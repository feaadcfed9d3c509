' Hands each request on the "_services" route, registered by ServicesApplication, to a new
' ServicesRouteHttpHandler that lists the configured services.
Imports System.Runtime.Serialization.Json
Imports System.Web
Imports System.Web.Routing

Namespace HostManager

    Public Class ServicesRouteHandler
        Implements IRouteHandler

        Public Function GetHttpHandler(requestContext As System.Web.Routing.RequestContext) As System.Web.IHttpHandler Implements System.Web.Routing.IRouteHandler.GetHttpHandler
            Return New ServicesRouteHttpHandler()
        End Function

    End Class

End Namespace
