' Maps one row of the CompaniesProducts table, linking a company code and product group to a
' product type code and whether that type is dutiable. Each property is bound by ColumnInfo to the
' column of the same name.
Imports Elsazo.ClientApps.Lib.Framework

Namespace Entities
<TableInfo("CompaniesProducts", "ID", False)>
Public Class CompanyProductTypeRecord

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

	Private _CompanyCode As String
    <ColumnInfo("CompanyCode")>
	Public Property CompanyCode() As String
		Get
			Return _CompanyCode
		End Get
		Set(ByVal value As String)
			_CompanyCode = value
		End Set
	End Property

	''' <summary>
	''' ProductGroup is free text here; nothing restricts it to the EXP and DOM codes defined in
	''' Constants.
	''' </summary>
	Private _ProductGroup As String
    <ColumnInfo("ProductGroup")>
	Public Property ProductGroup() As String
		Get
			Return _ProductGroup
		End Get
		Set(ByVal value As String)
			_ProductGroup = value
		End Set
	End Property

	Private _ProductTypeCode As String
    <ColumnInfo("ProductTypeCode")>
	Public Property ProductTypeCode() As String
		Get
			Return _ProductTypeCode
		End Get
		Set(ByVal value As String)
			_ProductTypeCode = value
		End Set
	End Property

	''' <summary>
	''' Dutiable reads as False until it is assigned.
	''' </summary>
	Private _Dutiable As Boolean
    <ColumnInfo("Dutiable")>
	Public Property Dutiable() As Boolean
		Get
			Return _Dutiable
		End Get
		Set(ByVal value As Boolean)
			_Dutiable = value
		End Set
	End Property

End Class
End Namespace
