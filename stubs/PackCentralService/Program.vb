' Stand-in for the PackCentral back office: the program that serves it on the address its config names.
Imports System.Configuration
Imports System.ServiceModel

Module Program

    ''' <summary>
    ''' Serves IClientService until the process is ended. The first argument, if any, is the data
    ''' folder.
    ''' </summary>
    Sub Main(Args As String())
        Dim BaseFolder = AppDomain.CurrentDomain.BaseDirectory
        Dim DataFolder = IO.Path.Combine(BaseFolder, If(Args.Length > 0, Args(0), ConfigurationManager.AppSettings("DataFolder")))
        IO.Directory.CreateDirectory(DataFolder)
        Dim StoreFile = IO.Path.Combine(DataFolder, "packcentral.xml")
        Dim Store = PackCentralService.Store.Load(StoreFile, IO.Path.Combine(BaseFolder, ConfigurationManager.AppSettings("SeedFile")))
        Store.Save(StoreFile)

        Dim Address As New Uri(ConfigurationManager.AppSettings("Address"))
        Using Host As New ServiceHost(New ClientService(Store, StoreFile), Address)
            Host.AddServiceEndpoint(GetType(IClientService), Elsazo.Core.ServiceBuilder.CreateBasicHttpBinding(False), Address)
            Host.Open()
            Console.WriteLine("PackCentral stand-in on {0}, store {1}", Address, StoreFile)
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub

End Module
