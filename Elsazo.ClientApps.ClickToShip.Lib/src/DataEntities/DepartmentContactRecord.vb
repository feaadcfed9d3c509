' Holds one contact row of the DepartmentsContacts table, keyed by the integer ID. The class has
' no logic, so every value is stored as given.
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Runtime.Serialization

Namespace DataEntities
<TableInfo("DepartmentsContacts", "ID", True)>
Public Class DepartmentContactRecord
    <DataMember()>
    Public Property Dept_Name As String
    <DataMember()>
    Public Property Dept_ContactName As String
    <DataMember()>
    Public Property Dept_ContactPhone As String
    <DataMember()>
    Public Property Dept_ContactExtension As String
    <DataMember()>
    Public Property Dept_ContactEmail As String
    <DataMember()>
    Public Property Dept_ContactMobile As String
    <DataMember()>
    Public Property Dept_ContactTitle As String
    ''' <summary>
    ''' Dept_Default is a plain Boolean on each row, and nothing here keeps it unique within a
    ''' Company_ID.
    ''' </summary>
    <DataMember()>
    Public Property Dept_Default As Boolean
    <DataMember()>
    Public Property Company_ID As Integer
    Public Property ID As Integer
End Class
End Namespace
