' Stands in for the upgrade server behind 006 Proxy/ClickToShipServerClient.vb: a ServiceHost on basicHttp that answers from a folder of release files.

''' <summary>
''' Compares the versions the client sends with the releases in the folder, and hands out a
''' release's script: a data set's SQL as text, a program file as Base64 (the reply is a string).
''' </summary>
Public Class ClickToShipServer
    Implements IClickToShip

    ''' <summary>
    ''' Each record gets the newest release of its component above its current version, or its
    ''' current version when there is none.
    ''' </summary>
    Public Sub CheckForUpdates(Client As ClientInfo, ByRef UpgradeTasksList As UpgradeTaskRecord()) Implements IClickToShip.CheckForUpdates
        If UpgradeTasksList Is Nothing Then Return
        For Each Task In UpgradeTasksList
            Dim Component As String = CType(Task.ComponentType, ComponentTypeEnum).ToString
            Dim Versions = Releases().Where(Function(Release) Release.Component = Component).Select(Function(Release) Release.Version)
            Task.AvailableVersion = Versions.Where(Function(Version) Version > Task.CurrentVersion).DefaultIfEmpty(Task.CurrentVersion).Max
            Console.WriteLine("{0} {1}: {2} at {3}, {4} available", Client.Entity, Client.RegistrationGuid, Task.ComponentName, Task.CurrentVersion, Task.AvailableVersion)
        Next
    End Sub

    Public Function DB_GetFTPCredentials(Client As ClientInfo, IncludeVISCredentials As Boolean) As FTPCredentialsInfo Implements IClickToShip.DB_GetFTPCredentials
        Dim Settings = ConfigurationManager.AppSettings
        Return New FTPCredentialsInfo With {.Host = Settings("FTPHost"),
                                            .FTPUsername = Settings("FTPUsername"),
                                            .FTPPassword = Settings("FTPPassword"),
                                            .VISUsername = If(IncludeVISCredentials, Settings("VISUsername"), Nothing),
                                            .VISPassword = If(IncludeVISCredentials, Settings("VISPassword"), Nothing)}
    End Function

    Public Function GetNewReleasesScript(Client As ClientInfo, ReleaseID As Integer) As String Implements IClickToShip.GetNewReleasesScript
        Dim Release = Releases().FirstOrDefault(Function(Item) Item.Version = ReleaseID)
        If Release Is Nothing Then Throw New FaultException(String.Format("There is no release {0}.", ReleaseID))
        Console.WriteLine("{0} {1}: release {2} ({3})", Client.Entity, Client.RegistrationGuid, ReleaseID, Path.GetFileName(Release.File))
        If Path.GetExtension(Release.File).Equals(".sql", StringComparison.OrdinalIgnoreCase) Then Return File.ReadAllText(Release.File)
        Return Convert.ToBase64String(File.ReadAllBytes(Release.File))
    End Function

    ''' <summary>
    ''' The files of the folder named &lt;release number&gt;.&lt;component&gt;.&lt;extension&gt;, read at each call so
    ''' that a release put there is offered at once.
    ''' </summary>
    Private Shared Function Releases() As List(Of Release)
        Dim Found As New List(Of Release)
        For Each FileName In Directory.GetFiles(Program.ReleasesFolder)
            Dim Parts = Path.GetFileName(FileName).Split("."c)
            Dim Version As Integer
            If Parts.Length = 3 AndAlso Integer.TryParse(Parts(0), Version) Then Found.Add(New Release With {.Version = Version, .Component = Parts(1), .File = FileName})
        Next
        Return Found
    End Function

    Private Class Release
        Public Version As Integer
        Public Component As String
        Public File As String
    End Class

End Class

Public Module Program

    Public ReleasesFolder As String

    ''' <summary>
    ''' UpgradeServer.exe [address [releases folder]]: both default to the config file's Address and
    ''' ReleasesFolder (a relative folder is taken beside the program). Runs until stopped.
    ''' </summary>
    Public Sub Main(Args As String())
        Dim Address As New Uri(If(Args.Length > 0, Args(0), ConfigurationManager.AppSettings("Address")))
        ReleasesFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(Args.Length > 1, Args(1), ConfigurationManager.AppSettings("ReleasesFolder")))

        Dim Host As New ServiceHost(GetType(ClickToShipServer), Address)
        Host.AddServiceEndpoint(GetType(IClickToShip), New BasicHttpBinding(If(Address.Scheme = Uri.UriSchemeHttps, BasicHttpSecurityMode.Transport, BasicHttpSecurityMode.None)), "")
        Host.Open()
        Console.WriteLine("Upgrade server at {0}, releases in {1}", Address, ReleasesFolder)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
