' Sends one email through the ISendEmailService endpoint. Process opens a CoreClient set to the
' endpoint implementation, rebuilds the email with PPrepareEmailRecord and, if supplied, the
' template with PPrepareTemplateRecord, then makes one one-way SendEmail call. Validate rejects a
' missing email, a SourceSystem of 0, an email with no recipients and an email without a sender.
Imports System.ServiceModel
Imports System.Text
Imports Elsazo.OutboundEmail.Client.Contracts

Friend Class PSendEmailClient
    Inherits Elsazo.Core.BaseProcess

    Friend Sub New(ByVal ClientEmail As Contracts.Email,
            ByVal ClientTemplateData As Contracts.TemplateData,
            ByVal SourceSystem As Integer,
            ByVal LogOnSuccess As Boolean)
        _ClientEmail = ClientEmail
        _ClientTemplateData = ClientTemplateData
        _SourceSystem = SourceSystem
        _LogOnSuccess = LogOnSuccess
    End Sub

    Private _ClientEmail As Contracts.Email = Nothing
    Private _ClientTemplateData As Contracts.TemplateData = Nothing
    ''' <summary>
    ''' Nothing assigned to an Integer is 0, so an unset value and an explicit 0 look the same to
    ''' Validate.
    ''' </summary>
    Private _SourceSystem As Integer = Nothing
    Private _LogOnSuccess As Boolean = False

    Protected Overrides Sub Process()

        Dim _CC As New Core.CoreClientConfig
        _CC.Implementation = Core.CoreClientConfig.ImplementationOptions.Endpoint

        ' The client lives only for this one call, and Using disposes it right after the one-way
        ' SendEmail returns.
        Using _Client As New Core.CoreClient(Of ISendEmailService)(_CC, Nothing)

            Dim _Email As Contracts.Email = Nothing
            Dim _TemplateData As Contracts.TemplateData = Nothing

            Using _prepareEmailRecord As New PPrepareEmailRecord(_ClientEmail)
                _prepareEmailRecord.Execute()
                _Email = _prepareEmailRecord.Email
            End Using

            _TemplateData = Nothing

            ' Template data is optional here; without it the service receives Nothing.
            If Not _ClientTemplateData Is Nothing Then
                Using _prepareTemplateRecord As New PPrepareTemplateRecord(_ClientTemplateData)
                    _prepareTemplateRecord.Execute()
                    _TemplateData = _prepareTemplateRecord.TemplateData
                End Using
            End If

            _Client.Instance.SendEmail(_Email, _TemplateData, _SourceSystem, _LogOnSuccess)

        End Using

    End Sub

    Protected Overrides Sub Validate()

        Dim _strBuilder As New StringBuilder

        If _ClientEmail Is Nothing Then
            _strBuilder.Append("Email, ")
        End If

        If _SourceSystem = Nothing Then
            _strBuilder.Append("SourceSystem, ")
        End If

        ' Missing parameters are collected first so one exception names them all: an Email of
        ' Nothing with SourceSystem 0 builds "Email, SourceSystem, ", which Trim and TrimEnd
        ' reduce to "(Email, SourceSystem)". This throw also keeps the checks below from reading
        ' properties of a Nothing email.
        If Not String.IsNullOrEmpty(_strBuilder.ToString()) Then
            Throw New Elsazo.OutboundEmail.Client.Exceptions.OutboundEmailClientException($"One or more parameters are missing ({_strBuilder.ToString().Trim().TrimEnd(","c)})")
        End If

        Dim _Empty_To As Boolean = False
        Dim _Empty_Cc As Boolean = False
        Dim _Empty_Bcc As Boolean = False

        If _ClientEmail.ToAddresses Is Nothing OrElse _ClientEmail.ToAddresses.Count = 0 Then
            _Empty_To = True
        End If

        If _ClientEmail.CcAddresses Is Nothing OrElse _ClientEmail.CcAddresses.Count = 0 Then
            _Empty_Cc = True
        End If

        If _ClientEmail.BccAddresses Is Nothing OrElse _ClientEmail.BccAddresses.Count = 0 Then
            _Empty_Bcc = True
        End If

        ' A recipient in any one list is enough, so an email with only a Bcc address passes.
        If _Empty_To AndAlso _Empty_Cc AndAlso _Empty_Bcc Then
            Throw New Elsazo.OutboundEmail.Client.Exceptions.OutboundEmailClientException("No email addresses provided")
        End If

        If _ClientEmail.Sender Is Nothing Then
            Throw New Elsazo.OutboundEmail.Client.Exceptions.OutboundEmailClientException("No sender address provided")
        End If

    End Sub

End Class
