' Pairs a field name and a display name with an ID. Each property simply reads and writes its own
' field, with no ColumnInfo attributes and no validation, so both strings are Nothing until set.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfo("ScanToPrintFields", "ID", True)>
    Public Class ScanToPrintFieldRecord

        Private _ID As Integer
        ''' <summary>
        ''' The two names are independent of each other, and nothing here keeps them unique or in
        ''' step.
        ''' </summary>
        Private _FieldName As String
        Private _DisplayName As String

        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property

        Public Property FieldName() As String
            Get
                Return _FieldName
            End Get
            Set(value As String)
                _FieldName = value
            End Set
        End Property

        Public Property DisplayName() As String
            Get
                Return _DisplayName
            End Get
            Set(value As String)
                _DisplayName = value
            End Set
        End Property

    End Class
End Namespace
