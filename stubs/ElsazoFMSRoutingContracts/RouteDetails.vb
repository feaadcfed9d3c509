' Stand-in for Elsazo.FMS.Routing.Contracts.RouteDetails, the route that IDispatchService.AttachRouteToCollection takes.
''' <summary>
''' No caller reads a member of it, so none is declared.
''' </summary>
Public Class RouteDetails
End Class
