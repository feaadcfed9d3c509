''' <summary>
''' One collection status, as ICollectionService.GetCollectionStatuses lists it. No caller reads a
''' member yet, so none is declared.
''' </summary>
Public Class CollectionStatusRecord
End Class
