' Pairs a Category_ID with a Company_ID as one row of the AddressBookVSCategories table, keyed by
' its own ID.
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Runtime.Serialization

Namespace DataEntities
<TableInfo("AddressBookVSCategories", "ID", True)>
Public Class AddressBookVsCategoryRecord

    <DataMember>
    Public Property Category_ID() As Integer
    <DataMember>
    Public Property Company_ID() As Integer
    Public Property ID As Integer
End Class
End Namespace
