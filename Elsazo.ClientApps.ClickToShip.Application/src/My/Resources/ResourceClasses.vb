Namespace My.Resources

    ' The classes of Modules.resx, AddressBookSearchByItems.resx and ShipmentLogSearchFieldPeriods.resx:
    ' their callers read them through a ResourceManager of their own and use the class to find this assembly.

    Friend Class Modules
    End Class

    Friend Class AddressBookSearchByItems
    End Class

    Friend Class ShipmentLogSearchFieldPeriods
    End Class

End Namespace
