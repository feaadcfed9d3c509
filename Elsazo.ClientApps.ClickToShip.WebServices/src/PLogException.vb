' Formats an error reported by a client into multi-line text and writes it through ProcessLogger
' at error level. The text holds the source, the message, a fixed application name, the client's
' entity and registration id, and the server's host name. The values come in through the
' constructor and may be changed through the properties before Process runs.
Option Strict On
Option Explicit On

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Core
Imports System.Text

Friend Class PLogException : Inherits BaseProcess

#Region "Declarations"

    Private _ClientInfo As ClientInfo
    Private _Message As String
    Private _Source As String

#Region "Properties"
    Friend Property ClientInfo() As ClientInfo
        Get
            Return _ClientInfo
        End Get
        Set(ByVal value As ClientInfo)
            _ClientInfo = value
        End Set
    End Property
    Friend Property Message() As String
        Get
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property
    Friend Property Source() As String
        Get
            Return _Source
        End Get
        Set(ByVal value As String)
            _Source = value
        End Set
    End Property
#End Region

#End Region

#Region " Constructors "
    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal Message As String, ByVal Source As String)
        Me.ClientInfo = ClientInfo
        Me.Message = Message
        Me.Source = Source
    End Sub
#End Region

#Region "Methods - Process"

    Protected Overrides Sub Process()
        Dim body As StringBuilder = New StringBuilder()
        body.AppendLine(String.Format("Source: {0}", Source))
        body.AppendLine(String.Format("Exception Text: {0}", Message))
        body.AppendLine(String.Format("File Name: {0}", "Elsazo.ClientApps.ClickToShip"))
        ' ClientInfo may be Nothing; the entity and registration id then print as empty text
        ' instead of throwing.
        body.AppendLine(String.Format("Entity: {0}", If(ClientInfo IsNot Nothing, ClientInfo.Entity, String.Empty)))
        body.AppendLine(String.Format("RegistrationGuid: {0}", If(ClientInfo IsNot Nothing, ClientInfo.RegistrationGuid.ToString(), "")))
        ' My.Computer.Name is the machine running this service, not the client's.
        body.AppendLine(String.Format("Host Name: {0}", My.Computer.Name))

        ProcessLogger.Error(body.ToString())
    End Sub

    Protected Overrides Sub Validate()
    End Sub

#End Region

End Class
