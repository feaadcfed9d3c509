' Twelve EnumMember values whose implicit Integer values run from 0 to 11 in declaration order, so
' inserting or reordering members shifts the numbers.
Imports System.Runtime.Serialization

Namespace Enums
Public Enum SearchAccountsEnum

    <EnumMember()> Contacts
    <EnumMember()> Customer
    <EnumMember()> Notes
    <EnumMember()> ETools
    <EnumMember()> History
    <EnumMember()> Products
    <EnumMember()> AccountActivity
    <EnumMember()> AccountEInvoice
    <EnumMember()> CreditCollector
    <EnumMember()> ImportExportDetails
    <EnumMember()> AccountProductions
    <EnumMember()> AccountProductionActivity

End Enum
End Namespace
