' Stand-in for the back offices behind the web services: the program that serves them on the addresses its config names.
Imports System.Configuration

Module Program

    ''' <summary>
    ''' Serves every back office until the process is ended. The first argument, if any, is the data
    ''' folder.
    ''' </summary>
    Sub Main(Args As String())
        Dim BaseFolder = AppDomain.CurrentDomain.BaseDirectory
        Dim DataFolder = IO.Path.Combine(BaseFolder, If(Args.Length > 0, Args(0), ConfigurationManager.AppSettings("DataFolder")))
        Dim SeedFolder = IO.Path.Combine(BaseFolder, ConfigurationManager.AppSettings("SeedFolder"))
        IO.Directory.CreateDirectory(DataFolder)

        Serve(New Alerting(New Store(DataFolder, SeedFolder, "Alerting")),
              GetType(Elsazo.AlbeRel.Alerting.Contracts.ISettingService), GetType(Elsazo.AlbeRel.Alerting.Contracts.ISettingService),
              GetType(Elsazo.AlbeRel.Alerting.Contracts.IWaybillService), GetType(Alerting.IWaybillService))
        Serve(New Core(New Store(DataFolder, SeedFolder, "Core")),
              GetType(Elsazo.AlbeRel.Core.Contracts.ISettingService), GetType(Elsazo.AlbeRel.Core.Contracts.ISettingService),
              GetType(Elsazo.AlbeRel.Core.Contracts.IProductService), GetType(Elsazo.AlbeRel.Core.Contracts.IProductService),
              GetType(Elsazo.AlbeRel.Core.Contracts.ISchemeService), GetType(Elsazo.AlbeRel.Core.Contracts.ISchemeService))
        Serve(New ExpAcc(New Store(DataFolder, SeedFolder, "ExpAcc")),
              GetType(Elsazo.AlbeRel.ExpAcc.Contracts.ICustomerService), GetType(ExpAcc.ICustomerService))
        Serve(New Dispatch(New Store(DataFolder, SeedFolder, "Dispatch")),
              GetType(Elsazo.AlbeRel.Dispatch.Contracts.ICollectionService), GetType(Dispatch.ICollectionService))
        Serve(New Content(New Store(DataFolder, SeedFolder, "Content")),
              GetType(Elsazo.Content.Contracts.IContentService), GetType(Content.IContentService))
        Console.WriteLine("Back-office stand-ins serving, stores in {0}", DataFolder)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Opens one host for a back office with an endpoint for each contract it serves, given in pairs:
    ''' the contract named in the web services (whose full name keys the address in the config) and
    ''' the interface the stand-in implements for it.
    ''' </summary>
    Private Sub Serve(Instance As Object, ParamArray Contracts As Type())
        Dim Host As New ServiceHost(Instance)
        For Index = 0 To Contracts.Length - 1 Step 2
            Dim Address = ConfigurationManager.AppSettings(Contracts(Index).FullName)
            Host.AddServiceEndpoint(Contracts(Index + 1), ServiceBuilder.CreateBasicHttpBinding(False), Address)
            Console.WriteLine("{0} on {1}", Contracts(Index).FullName, Address)
        Next
        Host.Open()
    End Sub

End Module
