' Holds one row of the PaymentMethods table, keyed by the string Method_Code, which ColumnInfo
' ties to the ID property.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
<DataContract>
<TableInfo("PaymentMethods", "Method_Code", False)>
Public Class PaymentMethodRecord
    Public Sub New()
    End Sub

    <DataMember()>
    Public Property Method_Description As String
    <ColumnInfo("Method_Code")>
    Public Property ID As String
End Class
End Namespace
