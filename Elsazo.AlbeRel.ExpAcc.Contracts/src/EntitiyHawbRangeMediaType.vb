''' <summary>
''' Holds only an integer ID and a Description, with no validation.
''' </summary>
Public Class EntitiyHawbRangeMediaType
#Region "properties"
    Public Property ID As Int32
    Public Property Description As String
#End Region
End Class
