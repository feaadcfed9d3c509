' Maps a BulkUpdateFields row keyed on ID: a field's name, display name, numeric data type code
' and length.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

    <TableInfoAttribute("BulkUpdateFields", "ID", True)>
    Public Class BulkUpdateFieldRecord

        Public Property ID As Integer

        Public Property FieldName As String

        Public Property DisplayName As String

        Public Property DataType As Integer

        Public Property Length As Integer
    End Class

End Namespace
