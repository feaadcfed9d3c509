''' <summary>
''' Sends a list of emails that share one template, source system and logging flag, in batches of
''' 1000. The batch count is Ceiling(Count / 1000), computed with floating division, so 2500 emails
''' give 3 batches of 1000, 1000 and 500, and an empty list gives none, so no client is opened. Each
''' batch opens its own endpoint CoreClient, configured with the registry key, and makes one one-way
''' SendEmail call per email. That key defaults to the full name of ISendEmailService, and only a
''' non-empty constructor argument replaces it. PPrepareEmailRecord runs for each email, and the
''' shared template is prepared again for each email.
''' </summary>
Friend Class PSendEmailsClient
    Inherits Elsazo.Core.BaseProcess

    Friend Sub New(ByVal ClientEmails As List(Of Contracts.Email),
            ByVal ClientTemplateData As Contracts.TemplateData,
            ByVal SourceSystem As Integer,
            ByVal LogOnSuccess As Boolean)
        _ClientEmails = ClientEmails
        _ClientTemplateData = ClientTemplateData
        _SourceSystem = SourceSystem
        _LogOnSuccess = LogOnSuccess
    End Sub
    Friend Sub New(ByVal ClientEmails As List(Of Contracts.Email),
            ByVal ClientTemplateData As Contracts.TemplateData,
            ByVal SourceSystem As Integer,
            ByVal LogOnSuccess As Boolean,
            ByVal RegistryKey As String)
        _ClientEmails = ClientEmails
        _ClientTemplateData = ClientTemplateData
        _SourceSystem = SourceSystem
        _LogOnSuccess = LogOnSuccess
        _RegistryKey = If(String.IsNullOrEmpty(RegistryKey), _RegistryKey, RegistryKey)
    End Sub

    Private _ClientEmails As List(Of Contracts.Email) = Nothing
    Private _ClientTemplateData As Contracts.TemplateData = Nothing
    Private _SourceSystem As Integer = Nothing
    Private _LogOnSuccess As Boolean = False
    Private _RegistryKey As String = GetType(Contracts.ISendEmailService).FullName

    Protected Overrides Sub Process()

        Dim _batchSize As Integer = 1000
        Dim _batchCount As Integer = CInt(Math.Ceiling(_ClientEmails.Count / _batchSize))

        For _i = 1 To _batchCount

            Dim _CC As New Core.CoreClientConfig
            _CC.Implementation = Core.CoreClientConfig.ImplementationOptions.Endpoint
            _CC.RegistryKey = _RegistryKey

            Using _Client As New Core.CoreClient(Of Contracts.ISendEmailService)(_CC, Nothing)

                Dim _emails = _ClientEmails.Skip((_i - 1) * _batchSize).Take(_batchSize).ToList

                For Each _emailItem In _emails

                    Dim _Email As Contracts.Email = Nothing
                    Dim _TemplateData As Contracts.TemplateData = Nothing

                    Using _prepareEmailRecord As New PPrepareEmailRecord(_emailItem)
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

                    _Client.Instance.SendEmail(_Email, _TemplateData, _SourceSystem, _LogOnSuccess)

                Next


            End Using
        Next

    End Sub

    Protected Overrides Sub Validate()

    End Sub

End Class
