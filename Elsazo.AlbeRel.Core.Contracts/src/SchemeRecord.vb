''' <summary>
''' One scheme row: name, description, Active flag, byte Priority, Origins and ProductGroups held as
''' single strings, a FormatRegex pattern, UpdateEntities, Type and TS.
''' </summary>
Public Class SchemeRecord

    Public Property ID As Integer
    Public Property SchemeName As String
    Public Property SchemeDescription As String
    Public Property Active As Boolean
    Public Property Priority As Byte
    Public Property Origins As String
    Public Property ProductGroups As String
    Public Property FormatRegex As String
    Public Property TS As DateTime
    Public Property UpdateEntities As String
    Public Property Type As String

End Class
