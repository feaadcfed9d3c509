''' <summary>
''' The accounting details of an address, as IHAWBChargeService.SearchAddressesAccountingDetails returns them. No caller reads a member of it yet.
''' </summary>
Public Class AddressAccountingDetail
End Class
