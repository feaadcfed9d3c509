' Holds one row of the ImportFieldDefinitions table, describing one importable field. The class
' only stores values; it does not resolve the class names or related IDs it holds.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<TableInfo("ImportFieldDefinitions", "ID", True)>
Public Class ImportFieldDefinitionRecord
    Public Property ID As Integer
    Public Property Prefix As String
    Public Property FieldName As String
    Public Property Required As Boolean
    Public Property EditorType As Byte
    Public Property ImportType As Byte
    ''' <summary>
    ''' Sequence is Nullable, so a row may have no order value, while the other numbers default to
    ''' zero.
    ''' </summary>
    Public Property Sequence As Nullable(Of Integer)
    Public Property DataType As String
    Public Property RelatedFieldsIDs As String
    Public Property PerformValidationLogicBeforeImporting As Boolean
    Public Property ValidatorClassName As String
    Public Property HasSpecialDataMappingLogic As Boolean
    Public Property DataMapperClassName As String
    Public Property FieldCategoryID As Integer
End Class
End Namespace
