Imports System
Imports System.Collections.Generic
Imports  Elsazo.OutboundEmail.Client.Contracts

''' <summary>
''' Provides a Client for all IOutboundEmailService methods
''' </summary>
Public Class SendEmailClientService
    Implements Contracts.ISendEmailClientService

    ''' <summary>
    ''' Connects to OutboundEmailService and instructs to send an Email
    ''' </summary>
    Public Sub SendEmail(ByVal Email As Contracts.Email, ByVal TemplateData As Contracts.TemplateData, ByVal SourceSystem As Integer, ByVal LogOnSuccess As Boolean) Implements Contracts.ISendEmailClientService.SendEmail
        ' The Using block disposes the process even when Execute throws. Exceptions are not caught
        ' here and reach the caller.
        Using tProcess As New PSendEmailClient(Email, TemplateData, SourceSystem, _
                            LogOnSuccess)
            tProcess.Execute()
        End Using
    End Sub

    ''' <summary>
    ''' Connects to OutboundEmailService and instructs to send a list of Emails
    ''' </summary>
    Public Sub SendEmails(ByVal Emails As System.Collections.Generic.List(Of Contracts.Email), ByVal TemplateData As Contracts.TemplateData, ByVal SourceSystem As Integer, ByVal LogOnSuccess As Boolean) Implements Contracts.ISendEmailClientService.SendEmails
        ' The whole list goes to one process, so one TemplateData, SourceSystem and LogOnSuccess
        ' apply to every email in it.
        Using tProcess As New PSendEmailsClient(Emails, TemplateData, SourceSystem, _
                            LogOnSuccess)
            tProcess.Execute()
        End Using
    End Sub

    ''' <summary>
    ''' Overload - Connects to OutboundEmailService and instructs to send a list of Emails
    ''' </summary>
    ''' <remarks>The additional parameter RegistryKey is used, read from client App.Config and 
    ''' passed to the service and then attached to the EmailLog</remarks>
    Public Sub SendEmails(ByVal Emails As System.Collections.Generic.List(Of Contracts.Email), ByVal TemplateData As Contracts.TemplateData, ByVal SourceSystem As Integer, ByVal LogOnSuccess As Boolean, ByVal RegistryKey As String) Implements Contracts.ISendEmailClientService.SendEmails
        ' Works like the other overload, with RegistryKey passed on unchanged. Nothing is read
        ' from configuration in this method.
        Using tProcess As New PSendEmailsClient(Emails, TemplateData, SourceSystem, _
                            LogOnSuccess, RegistryKey)
            tProcess.Execute()
        End Using
    End Sub

    ''' <summary>
    ''' Sends one Email through the template process. SelectorExternalReferece, SelectorType and
    ''' SelectorSystem are passed on unchanged.
    ''' </summary>
    Public Sub SendTemplateEmail(ByVal Email As Contracts.Email, ByVal TemplateData As Contracts.TemplateData, ByVal SourceSystem As Integer, ByVal LogOnSuccess As Boolean, ByVal SelectorExternalReferece As String, ByVal SelectorType As Integer, ByVal SelectorSystem As Integer) Implements Contracts.ISendEmailClientService.SendTemplateEmail
        Using tProcess As New PSendTemplateEmailClient(Email, TemplateData, SourceSystem, LogOnSuccess _
                                                       , SelectorExternalReferece, SelectorType, SelectorSystem)
            tProcess.Execute()
        End Using
    End Sub
End Class
