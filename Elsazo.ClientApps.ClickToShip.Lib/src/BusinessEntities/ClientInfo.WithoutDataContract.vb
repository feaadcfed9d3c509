Namespace BusinessEntities
    ''' <summary>
    ''' Mirrors the proxy ClientInfo field by field, and ClickToShipServerClient.GetClientInfo copies each one, so a
    ''' new field has to be added in both.
    ''' </summary>
    Public Class ClientInfo
        Public Property RegistrationGuid As Guid
        Public Property Entity As String
        Public Property ApplicationVersion As Integer
        Public Property OSWindowsVersion As String
    End Class


End Namespace
