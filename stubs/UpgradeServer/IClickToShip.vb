' Stands in for the upgrade server's contract, as 006 Proxy/ClickToShipServer/Reference.vb calls it: the three members Proxy/ClickToShipServerClient.vb uses.

''' <summary>
''' Name, namespace, actions and parameter names as the client's generated contract has them, so
''' the server dispatches the client's messages.
''' </summary>
<ServiceContract(Name:="IClickToShip", [Namespace]:="http://tempuri.org/")>
Public Interface IClickToShip

    <OperationContract(Action:="http://tempuri.org/IClickToShip/CheckForUpdates", ReplyAction:="http://tempuri.org/IClickToShip/CheckForUpdatesResponse")>
    Sub CheckForUpdates(Client As ClientInfo, ByRef UpgradeTasksList As UpgradeTaskRecord())

    <OperationContract(Action:="http://tempuri.org/IClickToShip/DB_GetFTPCredentials", ReplyAction:="http://tempuri.org/IClickToShip/DB_GetFTPCredentialsResponse")>
    Function DB_GetFTPCredentials(Client As ClientInfo, IncludeVISCredentials As Boolean) As FTPCredentialsInfo

    <OperationContract(Action:="http://tempuri.org/IClickToShip/GetNewReleasesScript", ReplyAction:="http://tempuri.org/IClickToShip/GetNewReleasesScriptResponse")>
    Function GetNewReleasesScript(Client As ClientInfo, ReleaseID As Integer) As String

End Interface
