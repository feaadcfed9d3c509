''' <summary>
''' Flat company entry with codes, an entity label and an optional region; it carries no parent or
''' child links.
''' </summary>
Public Class SysCompanyTreeItem

    Public Property Id As Integer
    Public Property Name As String
    Public Property Code As String
    Public Property AccessCode As String
    Public Property Entity As String
    Public Property RegionId As Integer?
    Public Property CountryCode As String

End Class
