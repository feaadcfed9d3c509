' Maps one row of the Languages table: its ID, code, description and resource name, each bound by
' ColumnInfo to the column of the same name.
Imports Elsazo.ClientApps.Lib.Framework

Namespace Entities
''' <summary>
''' TableInfo gets only two arguments here, unlike the other records, so its third parameter takes
''' its default value.
''' </summary>
<TableInfo("Languages", "ID")>
Public Class LanguageRecord

	Private _ID As Integer
	<ColumnInfo("ID")>
	Public Property ID() As Integer
		Get
			Return _ID
		End Get
		Set(ByVal value As Integer)
			_ID = value
		End Set
	End Property

	Private _Code As String
	<ColumnInfo("Code")>
	Public Property Code() As String
		Get
			Return _Code
		End Get
		Set(ByVal value As String)
			_Code = value
		End Set
	End Property

	Private _Description As String
	<ColumnInfo("Description")>
	Public Property Description() As String
		Get
			Return _Description
		End Get
		Set(ByVal value As String)
			_Description = value
		End Set
	End Property

	Private _ResourceName As String
	<ColumnInfo("ResourceName")>
	Public Property ResourceName() As String
		Get
			Return _ResourceName
		End Get
		Set(ByVal value As String)
			_ResourceName = value
		End Set
	End Property

End Class
End Namespace
