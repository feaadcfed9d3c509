' Builds, at application start, a list of the WCF services declared as service activations, then
' exposes it through the "_services" route. For each activation, the Elsazo.*.dll files in bin are
' tried until one resolves the service type. Each of that type's most-derived interfaces marked
' with ServiceContractAttribute becomes a ServiceInfo in ConfiguredServices, which
' ServicesRouteHttpHandler serializes on request.
Imports System.IO
Imports System.Reflection
Imports System.ServiceModel
Imports System.ServiceModel.Configuration
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.Routing

Namespace HostManager

    Public Class ServicesApplication
        Inherits HttpApplication

        ''' <summary>
        ''' Shared across the application domain; filled by Application_Start and written out as
        ''' JSON by ServicesRouteHttpHandler.
        ''' </summary>
        Public Shared ReadOnly ConfiguredServices As ICollection(Of ServiceInfo) = New List(Of ServiceInfo)

        Public Sub Application_Start(sender As Object, e As EventArgs)
            ' A servicelog.xml beside the application configures logging; without it, CoreLogger's
            ' default configuration is used.
            If File.Exists(AppDomain.CurrentDomain.BaseDirectory + "servicelog.xml") Then
                CoreLogger.Configure(AppDomain.CurrentDomain.BaseDirectory + "servicelog.xml")
            Else
                CoreLogger.Configure()
            End If

            Dim l = CoreLogger.Get(Me.GetType())

            Try

                Dim se = DirectCast(System.Configuration.ConfigurationManager.GetSection("system.serviceModel/serviceHostingEnvironment"), System.ServiceModel.Configuration.ServiceHostingEnvironmentSection)
                Dim d As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory + "\bin")
                ' Only assemblies whose file names start with "Elsazo." are searched.
                Dim dllList = d.GetFileSystemInfos("Elsazo.*.dll")

                For Each seServiceActivation As ServiceActivationElement In se.ServiceActivations

                    For Each dll In dllList

                        Try
                            ' The assembly name comes from the file name, so "Elsazo.Orders.dll"
                            ' gives "Elsazo.Orders". A type that is not found returns Nothing rather
                            ' than throwing, and the name is matched ignoring case.
                            Dim serviceType As Type = Type.GetType(seServiceActivation.Service + ", " + dll.Name.Replace(".dll", ""), False, True)

                            ' The type is not in this assembly, so the next dll is tried.
                            If serviceType Is Nothing Then Continue For

                            Dim t = serviceType.GetInterfaces()

                            ' Keeps only interfaces not inherited by another interface of the
                            ' type: if the service implements IOrders, which extends IBase, t
                            ' holds both and only IOrders remains.
                            Dim iList = t.Except(t.SelectMany(Function(o) o.GetInterfaces()))

                            ' The attribute must be declared directly on the interface; inherited
                            ' attributes are not counted.
                            Dim siList = iList.Where(Function(o) o.GetCustomAttributes(GetType(ServiceContractAttribute), False).Length = 1).ToList()
                            For Each i As Type In siList
                                ' ApplicationVirtualPath starts with "/", so "/orders" gives
                                ' "orders" and a root site gives an empty string.
                                ConfiguredServices.Add(New ServiceInfo() With {.Application = HostingEnvironment.ApplicationVirtualPath.Remove(0, 1),
                                                                               .ContractType = i.FullName,
                                                                               .ServiceType = serviceType.FullName,
                                                                               .RelativePath = seServiceActivation.RelativeAddress})
                            Next

                            ' Once a dll resolves the type, later dlls are not searched, even if
                            ' no contract interface was found.
                            Exit For

                        Catch ex As ReflectionTypeLoadException
                            ' Load failures in one dll are logged along with each loader
                            ' exception, and the scan goes on with the next dll.
                            l.Error(dll.Name, ex)
                            For Each loadEx In ex.LoaderExceptions
                                l.Error(loadEx)
                            Next

                        Catch ex As Exception
                            l.Error(dll.Name, ex)
                        End Try

                    Next

                Next

                RouteTable.Routes.Add(New Route("_services", New ServicesRouteHandler()))

            Catch ex As Exception
                ' An error outside the per-dll handling, such as a missing
                ' serviceHostingEnvironment section, ends the scan before the route is registered.
                l.Error(ex)
            End Try

        End Sub

        Public Sub Session_Start(sender As Object, e As EventArgs)

        End Sub

        Public Sub Application_BeginRequest(sender As Object, e As EventArgs)

        End Sub

        Public Sub Application_AuthenticateRequest(sender As Object, e As EventArgs)

        End Sub

        Public Sub Application_Error(sender As Object, e As EventArgs)

        End Sub

        Public Sub Session_End(sender As Object, e As EventArgs)

        End Sub

        Public Sub Application_End(sender As Object, e As EventArgs)

        End Sub

    End Class

End Namespace
