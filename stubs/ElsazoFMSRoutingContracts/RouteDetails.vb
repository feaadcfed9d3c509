' Stand-in for Elsazo.FMS.Routing.Contracts.RouteDetails, the route that IDispatchService.AttachRouteToCollection takes.
''' <summary>
''' The route attached to a collection; RouteID is the route's key, as DispatcherRouteRecord in 014 keeps it.
''' </summary>
Public Class RouteDetails
    Public Property RouteID As Integer
End Class
