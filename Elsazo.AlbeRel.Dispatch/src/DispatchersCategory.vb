''' <summary>
''' One dispatcher category, as IDispatchService.GetDispatchersCategories lists it. No caller reads a
''' member yet, so none is declared.
''' </summary>
Public Class DispatchersCategory
End Class
