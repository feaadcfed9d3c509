''' <summary>
''' Import field categories (FieldCategoryID, named in My/Resources/FieldCategories.resx) that the
''' waybill import treats apart: the shipment items, which become the commercial invoice's items.
''' </summary>
Friend Enum ImportFieldCategory
    CommercialInvoice = 7
End Enum
