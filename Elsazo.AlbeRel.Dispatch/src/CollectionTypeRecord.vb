''' <summary>
''' One collection type, as ICollectionService.GetCollectionTypes lists it. No caller reads a member
''' yet, so none is declared.
''' </summary>
Public Class CollectionTypeRecord
End Class
