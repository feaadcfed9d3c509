' Writes ServicesApplication.ConfiguredServices to the response as JSON, answering 500 if
' serialization fails.
Imports System.Runtime.Serialization.Json
Imports System.Web
Imports System.Web.Routing

Namespace HostManager

    Public Class ServicesRouteHttpHandler
        Implements IHttpHandler

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                ' False makes ASP.NET use a fresh handler instance for each request.
                Return False
            End Get
        End Property

        Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
            Try

                ' The serializer is built for the list's runtime type, List(Of ServiceInfo), so
                ' every entry is written with its public properties.
                Dim s = New DataContractJsonSerializer(ServicesApplication.ConfiguredServices.GetType())
                s.WriteObject(context.Response.OutputStream, ServicesApplication.ConfiguredServices)
                context.Response.StatusCode = 200

            Catch ex As Exception
                context.Response.StatusCode = 500
            End Try

        End Sub

    End Class

End Namespace
