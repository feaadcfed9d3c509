''' <summary>
''' Holds a Long range from FROMHAWBNo to ToHAWBNo, plus LastHAWBNo, an entity, formula text, an ID
''' and a timestamp, with no logic.
''' </summary>
Public Class ForeignHAWBRange

    Public Property Entity() As String
    Public Property FROMHAWBNo() As Long
    Public Property HAWBFormula As String
    Public Property ID() As Integer
    Public Property LastHAWBNo() As Long
    Public Property ToHAWBNo() As Long
    Public Property TS() As DateTime
End Class
