Namespace BusinessEntities

    ''' <summary>
    ''' The upgrade server's FTP credentials, copied from the proxy type by
    ''' Proxy.ClickToShipServerClient.FTPCredentials.
    ''' </summary>
    Public Class FTPCredentialsInfo
        Public Property Host As String
        Public Property FTPUsername As String
        Public Property FTPPassword As String
        Public Property VISUsername As String
        Public Property VISPassword As String
    End Class

End Namespace
