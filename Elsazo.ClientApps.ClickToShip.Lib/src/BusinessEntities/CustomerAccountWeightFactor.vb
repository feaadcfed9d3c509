' Data contract carrying one integer weight factor for a combination of account number, account
' entity, product group and product type. Every property is serialized.
Imports System.Runtime.Serialization

Namespace BusinessEntities
<DataContract>
Public Class CustomerAccountWeightFactor

    <DataMember>
    Public Property AccountNumber() As String

    <DataMember>
    Public Property AccountEntity() As String

    <DataMember>
    Public Property ProductGroup() As String

    <DataMember>
    Public Property ProductType() As String

    <DataMember>
    Public Property WeightFactor() As Integer

End Class
End Namespace
