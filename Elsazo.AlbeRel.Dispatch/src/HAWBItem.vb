' Describes one item with an optional GUID and piece count, plus customs value, packing, reference
' and item number.
Imports System

Public Class HAWBItem

    Public Property GUID As Nullable(Of Guid)
    Public Property Description As String
    Public Property Pieces As Nullable(Of Integer)
    ''' <summary>
    ''' Unlike GUID and Pieces, this is not nullable, so it reads 0 when never set.
    ''' </summary>
    Public Property CustomsValue As Decimal
    Public Property Packing As String
    Public Property Reference As String
    Public Property ItemNumber As String

End Class
