' Holds one row of the AddressBook table, keyed by the integer ID, as plain properties with no
' logic or validation.
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Runtime.Serialization

Namespace DataEntities
<TableInfo("AddressBook", "ID", True)>
Public Class AddressBookRecord
    <DataMember()>
    Public Property Shpr_Acct_No As String
    <DataMember()>
    Public Property Company_Name As String
    <DataMember()>
    Public Property Company_Ref As String
    <DataMember()>
    Public Property Address_Line_1 As String
    <DataMember()>
    Public Property Address_Line_2 As String
    <DataMember()>
    Public Property Address_Line_3 As String
    <DataMember()>
    Public Property Post_Code As String
    <DataMember()>
    Public Property City As String
    <DataMember()>
    Public Property State As String
    <DataMember()>
    Public Property Country_Code As String
    <DataMember()>
    Public Property Tel_No As String
    <DataMember()>
    Public Property Fax_No As String
    <DataMember()>
    Public Property E_Mail As String
    ''' <summary>
    ''' Default_Shpr, Default_Cons, Is_Shipper and Is_Consignee are independent Booleans. Nothing in
    ''' this class stops several of them from being True at once.
    ''' </summary>
    <DataMember()>
    Public Property Default_Shpr As Boolean
    <DataMember()>
    Public Property Default_Cons As Boolean
    <DataMember()>
    Public Property Is_Shipper As Boolean
    <DataMember()>
    Public Property Is_Consignee As Boolean
    ''' <summary>
    ''' Unlike the properties above, ID, Country_Name and Categories carry no DataMember attribute.
    ''' Categories is a single String, not a collection.
    ''' </summary>
    Public Property ID As Integer
    Public Property Country_Name As String
    Public Property Categories As String
End Class
End Namespace
