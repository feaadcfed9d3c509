' Fetches news from the remote service. An empty list and the client info go to Proxy.GetNews, and
' whatever that call leaves in the list is returned.
Imports Elsazo.ClientApps.ClickToShip.Lib.Proxy
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Namespace Services
Public Class NewsService

    Public Shared Function GetNews() As List(Of NewsRecord)
        Dim News As New List(Of NewsRecord)
        Using Proxy As New Clicktoship.Lib.Proxy.Client
            Dim Response As New CallResponse
            Proxy.GetNews(SettingsService.GetClientInfo(False), News)
        End Using
        Return News
    End Function

End Class

End Namespace
