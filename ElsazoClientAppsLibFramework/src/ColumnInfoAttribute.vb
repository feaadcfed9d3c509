''' <summary>
''' Maps a property to its column, as Elsazo.Core.DbRepo.ColumnInfo.
''' </summary>
<AttributeUsage(AttributeTargets.Property)>
Public Class ColumnInfoAttribute
    Inherits Elsazo.Core.DbRepo.ColumnInfo

    Public Sub New(ByVal ColumnName As String)
        MyBase.New(ColumnName)
    End Sub

End Class
