' Holds one field mapping of an import template, stored in the TemplatesDetails table. It records
' which template the mapping belongs to, which source field feeds which target field or what fixed
' value the user supplied, and optional validation and mapping steps named by class. Only the
' first four properties carry DataMember attributes. The rest, including ID, are plain properties,
' and no property has a ColumnInfo attribute.
Imports Elsazo.ClientApps.Lib.Framework
Namespace DataEntities


	<TableInfo("TemplatesDetails", "ID", True)>
	Public Class TemplateDetailRecord
		Private _templateId As Integer

		<Runtime.Serialization.DataMember()>
		Public Property TemplateID() As Integer
			Get
				Return _templateId
			End Get
			Set(ByVal value As Integer)
				_templateId = value
			End Set
		End Property

		''' <summary>
		''' Unset string properties in this class read as Nothing, not as an empty string, so a
		''' check for a value has to handle both.
		''' </summary>
		Private _userSuppliedValue As String
		<Runtime.Serialization.DataMember()>
		Public Property UserSuppliedValue() As String
			Get
				Return _userSuppliedValue
			End Get
			Set(ByVal value As String)
				_userSuppliedValue = value
			End Set
		End Property

		Private _sourceFieldName As String

		<Runtime.Serialization.DataMember()>
		Public Property SourceFieldName() As String
			Get
				Return _sourceFieldName
			End Get
			Set(ByVal value As String)
				_sourceFieldName = value
			End Set
		End Property

		Private _fieldName As String
		<Runtime.Serialization.DataMember()>
		Public Property FieldName() As String
			Get
				Return _fieldName
			End Get
			Set(ByVal value As String)
				_fieldName = value
			End Set
		End Property

		''' <summary>
		''' ID carries no DataMember attribute, unlike TemplateID above it.
		''' </summary>
		Private _ID As Integer
		Public Property ID() As Integer
			Get
				Return _ID
			End Get
			Set(ByVal value As Integer)
				_ID = value
			End Set
		End Property

		Private _DisplayName As String
		Public Property DisplayName() As String
			Get
				Return _DisplayName
			End Get
			Set(ByVal value As String)
				_DisplayName = value
			End Set
		End Property

		''' <summary>
		''' The IDs are kept as a single string; this class neither parses nor validates what it
		''' contains.
		''' </summary>
		Private _RelatedFieldsIDs As String
		Public Property RelatedFieldsIDs() As String
			Get
				Return _RelatedFieldsIDs
			End Get
			Set(ByVal value As String)
				_RelatedFieldsIDs = value
			End Set
		End Property

		''' <summary>
		''' Each flag and its class name are separate properties. Setting
		''' PerformValidationLogicBeforeImporting or HasSpecialDataMappingLogic does not require,
		''' fill in or check ValidatorClassName or DataMapperClassName.
		''' </summary>
		Private _PerformValidationLogicBeforeImporting As Boolean
		Public Property PerformValidationLogicBeforeImporting() As Boolean
			Get
				Return _PerformValidationLogicBeforeImporting
			End Get
			Set(ByVal value As Boolean)
				_PerformValidationLogicBeforeImporting = value
			End Set
		End Property

		Private _ValidatorClassName As String
		Public Property ValidatorClassName() As String
			Get
				Return _ValidatorClassName
			End Get
			Set(ByVal value As String)
				_ValidatorClassName = value
			End Set
		End Property

		Private _HasSpecialDataMappingLogic As Boolean
		Public Property HasSpecialDataMappingLogic() As Boolean
			Get
				Return _HasSpecialDataMappingLogic
			End Get
			Set(ByVal value As Boolean)
				_HasSpecialDataMappingLogic = value
			End Set
		End Property

		Private _DataMapperClassName As String
		Public Property DataMapperClassName() As String
			Get
				Return _DataMapperClassName
			End Get
			Set(ByVal value As String)
				_DataMapperClassName = value
			End Set
		End Property

		''' <summary>
		''' The import field (its ID and category) this detail maps, as the import wizard matches saved
		''' mappings to field definitions.
		''' </summary>
		Public Property FieldID As Integer
		Public Property FieldCategoryID As Integer

	End Class

End Namespace
