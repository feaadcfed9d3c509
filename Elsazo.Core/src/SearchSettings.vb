''' <summary>
''' Carries paging input for a search: page index and page size.
''' </summary>
Public Class SearchSettings

    Public Property PageIndex As Integer

    Public Property PageSize As Integer

End Class
