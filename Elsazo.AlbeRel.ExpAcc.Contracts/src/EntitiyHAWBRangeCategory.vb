''' <summary>
''' Pairs an integer ID with a text Description and holds no logic.
''' </summary>
Public Class EntitiyHAWBRangeCategory
#Region "properties"
    Public Property ID As Int32
    Public Property Description As String
#End Region
End Class
