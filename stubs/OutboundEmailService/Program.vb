' Stand-in for the outbound e-mail service: the program that serves it on the address its config names.

Module Program

    ''' <summary>
    ''' Serves ISendEmailService until the process is ended. The first argument, if any, is the
    ''' folder the messages are written to.
    ''' </summary>
    Sub Main(Args As String())
        Dim Folder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(Args.Length > 0, Args(0), ConfigurationManager.AppSettings("MailFolder")))
        IO.Directory.CreateDirectory(Folder)
        Dim Address As New Uri(ConfigurationManager.AppSettings("Address"))
        Using Host As New ServiceHost(New SendEmailService(Folder), Address)
            Host.AddServiceEndpoint(GetType(ISendEmailService), Elsazo.Core.ServiceBuilder.CreateBasicHttpBinding(False), Address)
            Host.Open()
            Console.WriteLine("Outbound e-mail stand-in on {0}, messages in {1}", Address, Folder)
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub

End Module
