' Stand-in for the outbound e-mail service (ISendEmailService): writes each message it is sent to a file in its folder instead of mailing it.

''' <summary>
''' One file a message, named by the time it came and a running number, holding the e-mail, its
''' template data and the sender's arguments as sent.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single)>
Public Class SendEmailService
    Implements ISendEmailService

    Private ReadOnly _Folder As String
    Private _Count As Integer

    Public Sub New(Folder As String)
        _Folder = Folder
    End Sub

    Public Sub SendEmail(Email As Email, TemplateData As TemplateData, SourceSystem As Integer, LogOnSuccess As Boolean) Implements ISendEmailService.SendEmail
        Write(New SentEmail With {.Operation = "SendEmail", .Email = Email, .TemplateData = TemplateData, .SourceSystem = SourceSystem, .LogOnSuccess = LogOnSuccess})
    End Sub

    Public Sub PSendTemplateEmail(Email As Email, TemplateData As TemplateData, SourceSystem As Integer, LogOnSuccess As Boolean, SelectorExternalReferece As String, SelectorType As Integer, SelectorSystem As Integer) Implements ISendEmailService.PSendTemplateEmail
        Write(New SentEmail With {.Operation = "PSendTemplateEmail", .Email = Email, .TemplateData = TemplateData, .SourceSystem = SourceSystem, .LogOnSuccess = LogOnSuccess,
            .SelectorExternalReference = SelectorExternalReferece, .SelectorType = SelectorType, .SelectorSystem = SelectorSystem})
    End Sub

    ''' <summary>
    ''' Written beside its final name and then moved there, so a reader of the folder never sees half a
    ''' message.
    ''' </summary>
    Private Sub Write(Message As SentEmail)
        Message.Received = Date.Now
        _Count += 1
        Dim FileName = IO.Path.Combine(_Folder, String.Format("{0:yyyyMMdd-HHmmss-fff}-{1}.xml", Message.Received, _Count))
        Using Stream = IO.File.Create(FileName & ".tmp")
            Dim Serializer As New DataContractSerializer(GetType(SentEmail))
            Serializer.WriteObject(Stream, Message)
        End Using
        IO.File.Move(FileName & ".tmp", FileName)
        Console.WriteLine("{0} to {1}: {2}", Message.Operation, If(Message.Email.ToAddresses Is Nothing, "", String.Join(", ", Message.Email.ToAddresses.Select(Function(o) o.EmailAddress))), FileName)
    End Sub

End Class

''' <summary>
''' A message as the service was sent it.
''' </summary>
<DataContract>
Public Class SentEmail
    <DataMember> Public Property Operation As String
    <DataMember> Public Property Received As Date
    <DataMember> Public Property Email As Email
    <DataMember> Public Property TemplateData As TemplateData
    <DataMember> Public Property SourceSystem As Integer
    <DataMember> Public Property LogOnSuccess As Boolean
    <DataMember> Public Property SelectorExternalReference As String
    <DataMember> Public Property SelectorType As Integer
    <DataMember> Public Property SelectorSystem As Integer
End Class
