''' <summary>
''' Gives client activities the explicit integer codes 1 to 15; code that stores them as plain
''' integers depends on these numbers staying fixed.
''' </summary>
Public Enum ClientInfoActivity
    RegisterCustomer = 1
    AddAccount = 2
    CalculateRate = 3
    CancelPickup = 4
    CheckForUpgrades = 5
    GetAddressBook = 6
    GetNews = 7
    GetWaybillRange = 8
    LogException = 9
    LogPickupRequest = 10
    ManifestWaybill = 11
    RemoveAccount = 12
    SendAddressBook = 13
    TestConnectivity = 14
    TrackWaybill = 15
End Enum
