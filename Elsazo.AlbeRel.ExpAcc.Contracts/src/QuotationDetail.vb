''' <summary>
''' One quotation line linked by QuotationID; dimensions and TS are nullable, so absent values stay
''' Nothing rather than zero.
''' </summary>
Public Class QuotationDetail
    Public Property ID As Integer
    Public Property QuotationID As Integer
    Public Property Piece As Integer
    Public Property Weight As Single
    Public Property Factor As Single
    Public Property Width As Single?
    Public Property Height As Single?
    Public Property Length As Single?
    Public Property Unit As String
    Public Property TS As Date?
End Class
