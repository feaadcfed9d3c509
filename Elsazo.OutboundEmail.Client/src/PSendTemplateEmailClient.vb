' Sends one email through the PSendTemplateEmail operation, passing a selector reference, type and
' system with the email and template data. Process follows the plain send: it opens an endpoint
' CoreClient, rebuilds the email with PPrepareEmailRecord and the template with
' PPrepareTemplateRecord, then makes one one-way call. Validate applies the same checks as the
' plain send and also requires template data with a set Guid.
Imports System.ServiceModel
Imports System.Text
Imports Elsazo.OutboundEmail.Client.Contracts

Friend Class PSendTemplateEmailClient
    Inherits Elsazo.Core.BaseProcess

    Friend Sub New(ByVal ClientEmail As Contracts.Email,
            ByVal ClientTemplateData As Contracts.TemplateData,
            ByVal SourceSystem As Integer,
            ByVal LogOnSuccess As Boolean,
            ByVal SelectorExternalReferece As String,
            ByVal SelectorType As Integer,
            ByVal SelectorSystem As Integer)
        _ClientEmail = ClientEmail
        _ClientTemplateData = ClientTemplateData
        _SourceSystem = SourceSystem
        _LogOnSuccess = LogOnSuccess
        _SelectorExternalReferece = SelectorExternalReferece
        _SelectorSystem = SelectorSystem
        _SelectorType = SelectorType
    End Sub

    Private _ClientEmail As Contracts.Email = Nothing
    Private _ClientTemplateData As Contracts.TemplateData = Nothing
    Private _SourceSystem As Integer = Nothing
    Private _LogOnSuccess As Boolean = False

    ''' <summary>
    ''' The selector values are not validated, so a selector type or system of 0 is passed on
    ''' unchanged.
    ''' </summary>
    Private _SelectorType As Integer
    Private _SelectorSystem As Integer
    Private _SelectorExternalReferece As String

    Protected Overrides Sub Process()

        Dim _CC As New Core.CoreClientConfig
        _CC.Implementation = Core.CoreClientConfig.ImplementationOptions.Endpoint

        Using _Client As New Core.CoreClient(Of ISendEmailService)(_CC, Nothing)

            Dim _Email As Contracts.Email = Nothing
            Dim _TemplateData As Contracts.TemplateData = Nothing

            Using _prepareEmailRecord As New PPrepareEmailRecord(_ClientEmail)
                _prepareEmailRecord.Execute()
                _Email = _prepareEmailRecord.Email
            End Using

            _TemplateData = Nothing

            If Not _ClientTemplateData Is Nothing Then
                Using _prepareTemplateRecord As New PPrepareTemplateRecord(_ClientTemplateData)
                    _prepareTemplateRecord.Execute()
                    _TemplateData = _prepareTemplateRecord.TemplateData
                End Using
            End If

            ' The selector arguments are positional in the contract's order of reference, type and
            ' system, and swapping the two Integers would still compile.
            _Client.Instance.PSendTemplateEmail(_Email, _TemplateData, _SourceSystem, _LogOnSuccess, _SelectorExternalReferece, _SelectorType, _SelectorSystem)
        End Using

    End Sub

    Protected Overrides Sub Validate()

        Dim _strBuilder As New StringBuilder

        If _ClientEmail Is Nothing Then
            _strBuilder.Append("Email, ")
        End If

        ' Comparing an Integer with Nothing tests for 0, so a SourceSystem of 0 is reported as
        ' missing.
        If _SourceSystem = Nothing Then
            _strBuilder.Append("SourceSystem, ")
        End If

        ' For example, an Email of Nothing with SourceSystem 0 yields "One or more parameters are
        ' missing (Email, SourceSystem)", and throwing here keeps the later checks from touching a
        ' Nothing email.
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

        ' This throws only when To, Cc and Bcc are each Nothing or empty.
        If _Empty_To AndAlso _Empty_Cc AndAlso _Empty_Bcc Then
            Throw New Elsazo.OutboundEmail.Client.Exceptions.OutboundEmailClientException("No email addresses provided")
        End If

        If _ClientEmail.Sender Is Nothing Then
            Throw New Elsazo.OutboundEmail.Client.Exceptions.OutboundEmailClientException("No sender address provided")
        End If

        ' Unlike the plain send, this path requires template data: Nothing, or a Guid equal to
        ' Guid's default value, is rejected, because, as the message says, the selector might not
        ' find any template.
        If _ClientTemplateData Is Nothing OrElse _ClientTemplateData.Guid = Nothing Then
            Throw New Elsazo.OutboundEmail.Client.Exceptions.OutboundEmailClientException("Template Data should be provided as the fact that the selector might not find any template")
        End If

    End Sub

End Class
