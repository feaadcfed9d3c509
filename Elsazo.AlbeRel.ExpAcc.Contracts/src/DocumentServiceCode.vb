''' <summary>
''' Holds one service code record as auto-properties with no logic. Type, Sign and DocTypeID are
''' nullable, so each reads as Nothing until assigned.
''' </summary>
Public Class DocumentServiceCode
#Region "properties"
    Public Property ID As Int32
    Public Property Entity As String
    Public Property ProductGroup As String
    Public Property ServiceCode As String
    Public Property ServiceDescription As String
    Public Property Category As Short
    Public Property Type As Char?
    Public Property Sign As Short?
    Public Property DocTypeID As Int32?


#End Region
End Class
