''' <summary>
''' Dispatch System
''' </summary>
Public Enum CollectionSourceEnum
    ''' <summary>
    ''' The numbers have gaps, and any integer casts to this enum without error, so check unknown
    ''' values with Enum.IsDefined.
    ''' </summary>
    NotAvaliable = 0 'missing value: default, however collection should have a value
    ''' <summary>
    ''' Each value is set explicitly, so inserting a member never shifts the others.
    ''' </summary>
    Welrano = 2 'Online
    QuadetroDotCom = 3 'Online
    ClickToShipDesktop = 4 'Online 
    SRN = 5 'online
    QuadetroDotComOnlineShipping = 6 'Online
    OfflineDispatch = 7 'Online
    DispatchSystem = 11 'Online
    QuadetroCourier = 12 'Mobile
    DispatchSystemScheduler = 13 'online
    Welrano2 = 14 'Online
    ClickToShipAPI = 15 'Online & Web Service Call
    ClickToShip5 = 16 'online
    QuadetroDotComImport = 17 'Online
    ShippingAPI = 24 'online
    FacebookApp = 27 'Online
    BulletPlus = 28 'Call Center
    AfricaMicrosite = 29 'Online
    ReturnPortal = 30
    MagentoExtension = 31
    ShopifyAPP = 32
    DropBox = 33
    QuadetroDotComExport = 35
    ImportExpress = 39
    ConsumerApp = 41
    QuadetroNowApp = 42
    DispatchTimerService = 43
    Bot = 44
    MyQuadetro = 45
    Voice = 60
End Enum
