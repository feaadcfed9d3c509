' Sends one usage log entry to the client info logging service: the activity code plus the
' client's application version, entity, OS version and registration id. Any error is only written
' to the local exception log, and nothing is returned to the caller.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Core

#Region " Wrappers "
#End Region

#Region " Input "
#End Region

#Region " Output "
#End Region

Friend Class PLogClientInfo : Inherits BaseProcess

#Region " Declarations "
    Private _ClientInfo As ClientInfo = Nothing
    ''' <summary>
    ''' Kept as a plain Integer, so the value is not checked against ClientInfoActivity.
    ''' </summary>
    Private _Activity As Integer = Nothing
#End Region

#Region " Constructors "
    Private Sub New()
    End Sub

    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal Activity As Integer)
        _ClientInfo = ClientInfo
        _Activity = Activity
    End Sub
#End Region

#Region " Methods - Process "
    Protected Overrides Sub Process()
        Try
            ' A Nothing ClientInfo makes the property reads below throw; like a service failure,
            ' it is caught, and the entry is simply not logged.
            Using proxy As CoreClient(Of AlbeRel.PackCentral.Contracts.IClientService) = New CoreClient(Of AlbeRel.PackCentral.Contracts.IClientService)(GetType(AlbeRel.PackCentral.Contracts.IClientService).FullName)
            Dim info As AlbeRel.PackCentral.Contracts.PackClientInfoLogRecord = New AlbeRel.PackCentral.Contracts.PackClientInfoLogRecord()
            info.Activity = _Activity
            info.AppVersion = _ClientInfo.ApplicationVersion
            info.Entity = _ClientInfo.Entity
            info.OSVersion = _ClientInfo.OSWindowsVersion
            info.RegGuid = _ClientInfo.RegistrationGuid
            ' DateTime.Now stamps the web server's local time, not the client's.
            info.TS = DateTime.Now
            proxy.Instance.LogClientInfo(info)
            End Using
        Catch ex As Exception
            Helpers.LogExceptions(ex.Message, "LogClientInfo", Enums.ApplicationModule.WebService)
        End Try
    End Sub

    Protected Overrides Sub Validate()
    End Sub
#End Region

End Class
