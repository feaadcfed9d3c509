''' <summary>
''' Holds an integer ID and a Description, with no behavior.
''' </summary>
Public Class EntitiyHAWBRangePaymentMethod
#Region "properties"
    Public Property ID As Int32
    Public Property Description As String
#End Region
End Class
