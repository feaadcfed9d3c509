' Wraps a WCF channel to the ClickToShip server. The constructor picks the address and binding and
' opens one channel that every call reuses, and Dispose releases it. Each public call turns the
' local ClientInfo into the service's own ClientInfo through GetClientInfo before sending it. Use
' one instance inside a Using block so the channel is closed or aborted when the work is done.
Imports System.ServiceModel
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities

Namespace Proxy
    Public Class ClickToShipServerClient
        Implements IDisposable

        ''' <summary>
        ''' {0} takes the host name. The scheme is https, for which the binding below uses
        ''' transport security.
        ''' </summary>
        Private ServiceURL As String = "https://{0}/WCF/ClickToShipServerServices.svc"

        ''' <summary>
        ''' Created once in the constructor and shared by all calls; after Dispose has closed it,
        ''' the instance can't be used again.
        ''' </summary>
        Private ClientServiceObject As ClickToShipServer.IClickToShip

        Public Sub New()
#If DEBUG Then
            ' Debug builds talk to a different host from release builds unless the appSettings key
            ' gives an address.
            Dim hostname = "dev.shipping-updates.example"
#Else
            Dim hostname = "shipping-updates.example"
#End If

            ' Binding and address are given in code, so no endpoint section from the config file
            ' is used. The appSettings key named after the contract, where set, gives another
            ' address (a server on this machine, say); security follows the address's scheme.
            Dim Address As New Uri(If(System.Configuration.ConfigurationManager.AppSettings("ClickToShipServer.IClickToShip"), String.Format(ServiceURL, hostname)))
            ' An http address from appSettings gets security mode None and an https one gets
            ' Transport, so the scheme alone decides whether the transport is encrypted.
            ClientServiceObject = ChannelFactory(Of ClickToShipServer.IClickToShip).CreateChannel(New BasicHttpBinding(If(Address.Scheme = Uri.UriSchemeHttps, BasicHttpSecurityMode.Transport, BasicHttpSecurityMode.None)), New EndpointAddress(Address))
        End Sub

        Public Sub CheckForUpdates(Client As ClientInfo, ByRef UpgradeTasksList As List(Of DBs.DataEntities.UpgradeTaskRecord))
            Dim UpgradeTasksArray = If(UpgradeTasksList Is Nothing, Nothing, UpgradeTasksList.ToArray)
            ClientServiceObject.CheckForUpdates(GetClientInfo(Client.RegistrationGuid, Client.Entity, Client.ApplicationVersion, Client.OSWindowsVersion), UpgradeTasksArray)
            ' The array is read back after the call, and a Nothing result becomes an empty list,
            ' so callers never get Nothing back.
            UpgradeTasksList = If(UpgradeTasksArray Is Nothing, New List(Of DBs.DataEntities.UpgradeTaskRecord), UpgradeTasksArray.ToList)
        End Sub

        ''' <summary>
        ''' IncludeVISCredentials is passed to the server unchanged, and all five fields of the
        ''' reply are copied into the local type whatever the flag is.
        ''' </summary>
        Public Function FTPCredentials(Client As ClientInfo, IncludeVISCredentials As Boolean) As FTPCredentialsInfo
            Dim FC = ClientServiceObject.DB_GetFTPCredentials(GetClientInfo(Client.RegistrationGuid, Client.Entity, Client.ApplicationVersion, Client.OSWindowsVersion), IncludeVISCredentials)

            Return New FTPCredentialsInfo With {.Host = FC.Host,
                                                .FTPUsername = FC.FTPUsername,
                                                .FTPPassword = FC.FTPPassword,
                                                .VISUsername = FC.VISUsername,
                                                .VISPassword = FC.VISPassword}
        End Function

        Public Function GetNewReleaseScript(Client As ClientInfo, ReleaseId As Integer) As String
            Return ClientServiceObject.GetNewReleasesScript(GetClientInfo(Client.RegistrationGuid, Client.Entity, Client.ApplicationVersion, Client.OSWindowsVersion), ReleaseId)
        End Function

        Private Function GetClientInfo(RegistrationGuid As Guid, Entity As String, ApplicationVersion As Integer, OSWindowsVersion As String) As ClickToShipServer.ClientInfo
            Return New ClickToShipServer.ClientInfo With {.RegistrationGuid = RegistrationGuid,
                                                          .Entity = Entity,
                                                          .ApplicationVersion = ApplicationVersion,
                                                          .OSWindowsVersion = OSWindowsVersion}
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Dim Channel = TryCast(ClientServiceObject, ICommunicationObject)
            If Channel IsNot Nothing Then
                ' A faulted WCF channel throws on Close, so it is aborted instead; a channel in
                ' any other state gets a normal Close.
                If Channel.State = CommunicationState.Faulted Then
                    Channel.Abort()
                Else
                    Channel.Close()
                End If
            End If
        End Sub

    End Class
End Namespace
