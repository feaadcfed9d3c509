' Attribute for properties that stores one column name, set by the constructor and changeable
' later through ColumnName.
Namespace DbRepo
''' <summary>
''' Applying it to anything other than a property fails to compile.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class ColumnInfo
    Inherits System.Attribute

    Private _ColumnName As String
    Public Property ColumnName() As String
        Get
            Return _ColumnName
        End Get
        Set(ByVal value As String)
            _ColumnName = value
        End Set
    End Property

    Public Sub New(ByVal ColumnName As String)
        _ColumnName = ColumnName
    End Sub

End Class
End Namespace
