' Holds the settings of one import template stored in the Templates table. They cover how its
' source is read (data source type, file or source table name, header row, and delimiter,
' qualifier and escape characters), plus the Hidden and IsScanToPrint flags. All properties are
' plain get/set over private fields, with no validation and no ColumnInfo or DataMember
' attributes.
Imports Elsazo.ClientApps.Lib.Framework
Namespace DataEntities

	<TableInfo("Templates", "ID", True)>
	Public Class TemplateRecord
		''' <summary>
		''' ImportType and DataSourceType are stored as raw integers. No enum constrains them here,
		''' so any Integer is accepted.
		''' </summary>
		Private _ImportType As Integer
		Public Property ImportType() As Integer
			Get
				Return _ImportType
			End Get
			Set(ByVal value As Integer)
				_ImportType = value
			End Set
		End Property

		Private _Name As String
		Public Property Name() As String
			Get
				Return _Name
			End Get
			Set(ByVal value As String)
				_Name = value
			End Set
		End Property

		Private _DataSourceType As Integer
		Public Property DataSourceType() As Integer
			Get
				Return _DataSourceType
			End Get
			Set(ByVal value As Integer)
				_DataSourceType = value
			End Set
		End Property

		Private _FileName As String
		Public Property FileName() As String
			Get
				Return _FileName
			End Get
			Set(ByVal value As String)
				_FileName = value
			End Set
		End Property

		''' <summary>
		''' HasHeader reads as False until it is assigned.
		''' </summary>
		Private _HasHeader As Boolean
		Public Property HasHeader() As Boolean
			Get
				Return _HasHeader
			End Get
			Set(ByVal value As Boolean)
				_HasHeader = value
			End Set
		End Property

		Private _SourceTableName As String
		Public Property SourceTableName() As String
			Get
				Return _SourceTableName
			End Get
			Set(ByVal value As String)
				_SourceTableName = value
			End Set
		End Property

		''' <summary>
		''' The delimiter, qualifier and escape characters are Strings rather than Chars, so each
		''' can be Nothing, empty or longer than one character. This class does not check their
		''' length.
		''' </summary>
		Private _DelimiterCharacter As String
		Public Property DelimiterCharacter() As String
			Get
				Return _DelimiterCharacter
			End Get
			Set(ByVal value As String)
				_DelimiterCharacter = value
			End Set
		End Property

		Private _QualifierCharacter As String
		Public Property QualifierCharacter() As String
			Get
				Return _QualifierCharacter
			End Get
			Set(ByVal value As String)
				_QualifierCharacter = value
			End Set
		End Property

		Private _EscapeCharacter As String
		Public Property EscapeCharacter() As String
			Get
				Return _EscapeCharacter
			End Get
			Set(ByVal value As String)
				_EscapeCharacter = value
			End Set
		End Property

		Private _ID As Integer
		Public Property ID() As Integer
			Get
				Return _ID
			End Get
			Set(ByVal value As Integer)
				_ID = value
			End Set
		End Property

		Private _Hidden As Boolean
		Public Property Hidden() As Boolean
			Get
				Return _Hidden
			End Get
			Set(ByVal value As Boolean)
				_Hidden = value
			End Set
		End Property

		Private _IsScanToPrint As Boolean
		Public Property IsScanToPrint() As Boolean
			Get
				Return _IsScanToPrint
			End Get
			Set(ByVal value As Boolean)
				_IsScanToPrint = value
			End Set
		End Property

	End Class
	
End Namespace
