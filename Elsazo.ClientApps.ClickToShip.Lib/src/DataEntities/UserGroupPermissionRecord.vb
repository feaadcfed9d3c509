Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    ''' <summary>
    ''' Joins a group and a permission through Group_ID and Permission_ID. Both IDs start at zero
    ''' and Checked starts False until assigned or loaded.
    ''' </summary>
    <TableInfo("UserGroupsPermissions", "ID", True)>
    Public Class UserGroupPermissionRecord

        ''' <summary>
        ''' Backs the ID property, whose name matches the "ID" column given in the TableInfo
        ''' attribute on the class.
        ''' </summary>
        Private _ID As Integer
        Private _Group_ID As Integer
        Private _Permission_ID As Integer
        Private _Checked As Boolean

        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property

        ''' <summary>
        ''' The setters here and below only store the value, with no range check, so zero, negative
        ''' or unmatched IDs are kept as given.
        ''' </summary>
        Public Property Group_ID() As Integer
            Get
                Return _Group_ID
            End Get
            Set(value As Integer)
                _Group_ID = value
            End Set
        End Property

        Public Property Permission_ID() As Integer
            Get
                Return _Permission_ID
            End Get
            Set(value As Integer)
                _Permission_ID = value
            End Set
        End Property

        ''' <summary>
        ''' Setting Checked only changes this flag; it neither adds nor removes the group and
        ''' permission pairing held in the two ID properties.
        ''' </summary>
        Public Property Checked() As Boolean
            Get
                Return _Checked
            End Get
            Set(value As Boolean)
                _Checked = value
            End Set
        End Property

    End Class

End Namespace
