' Holds one condition with a template ID, a field name and a data type name, each next to its own
' backing field. The fields are initialised explicitly, the integers to 0 and the strings to
' String.Empty, so a new instance returns non-null strings until a caller assigns Nothing.
Imports Elsazo.ClientApps.Lib.Framework
Namespace DataEntities
    <TableInfo("TemplatesConditions", "ID", True)>
    Public Class TemplateConditionRecord
        Private _ID As Integer = 0
        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(ByVal value As Integer)
                _ID = value
            End Set
        End Property

        Private _TemplateID As Integer = 0
        Public Property TemplateID() As Integer
            Get
                Return _TemplateID
            End Get
            Set(ByVal value As Integer)
                _TemplateID = value
            End Set
        End Property

        Private _FieldName As String = String.Empty
        Public Property FieldName() As String
            Get
                Return _FieldName
            End Get
            Set(ByVal value As String)
                _FieldName = value
            End Set
        End Property

        ''' <summary>
        ''' DataType is kept as text; the class neither maps it to a .NET type nor checks it.
        ''' </summary>
        Private _DataType As String = String.Empty
        Public Property DataType() As String
            Get
                Return _DataType
            End Get
            Set(ByVal value As String)
                _DataType = value
            End Set
        End Property
    End Class
End Namespace
