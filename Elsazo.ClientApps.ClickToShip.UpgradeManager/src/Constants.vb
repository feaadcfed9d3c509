''' <summary>
''' Holds fixed values shared by the program: a version number, the web service path, the HTTP and
''' HTTPS scheme prefixes and a .NET Framework registry key path.
''' </summary>
Public Class Constants
    Public Const ApplicationVersion As Integer = 6009
    Public Const WebServiceName As String = "/productupgrades/clicktoship6"
    Public Const Http As String = "http://"
    Public Const Https As String = "https://"
    Public Const Framework462RegistryKeyPath As String = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full\"

End Class
