' Holds a user group's ID, name, description and a flag, each as a plain property over a private
' field, with no validation and no ColumnInfo attributes. The strings are Nothing and the flag is
' False until assigned, and nothing here stops two groups from sharing a name.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfo("UserGroups", "ID", True)>
    Public Class UserGroupRecord

        Private _ID As Integer
        Private _Group_Name As String
        Private _Group_Description As String
        Private _Group_IsSystem As Boolean

        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property

        Public Property Group_Name() As String
            Get
                Return _Group_Name
            End Get
            Set(value As String)
                _Group_Name = value
            End Set
        End Property

        Public Property Group_Description() As String
            Get
                Return _Group_Description
            End Get
            Set(value As String)
                _Group_Description = value
            End Set
        End Property

        ''' <summary>
        ''' Group_IsSystem is only stored; the class enforces nothing based on it.
        ''' </summary>
        Public Property Group_IsSystem() As Boolean
            Get
                Return _Group_IsSystem
            End Get
            Set(value As Boolean)
                _Group_IsSystem = value
            End Set
        End Property

    End Class

End Namespace
