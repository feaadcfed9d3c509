' Holds one row of the AddressBookCategories table: a category Name and its integer ID key.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<TableInfo("AddressBookCategories", "ID", True)>
Public Class AddressBookCategoryRecord

    <DataMember>
    Public Property Name() As String
    Public Property ID() As Integer
End Class
End Namespace
