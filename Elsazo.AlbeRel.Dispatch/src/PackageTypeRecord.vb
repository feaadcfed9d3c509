''' <summary>
''' Maps a package type id and name to product group and type strings.
''' </summary>
Public Class PackageTypeRecord
    Public Property ID As Integer
    Public Property PackageTypeId As Integer
    Public Property PackageType As String
    Public Property ProductGroups As String
    Public Property ProductTypes As String
End Class
