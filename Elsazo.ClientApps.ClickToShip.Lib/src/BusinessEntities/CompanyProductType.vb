Imports System.Runtime.Serialization

Namespace BusinessEntities
    ''' <summary>
    ''' A company and product type pair as sent by the service's GetCompaniesProductTypes; stored
    ''' locally as Entities.CompanyProductTypeRecord.
    ''' </summary>
    <DataContract>
    Public Class CompanyProductType
        <DataMember> Public Property CompanyCode As String
        <DataMember> Public Property ProductGroupCode As String
        <DataMember> Public Property ProductTypeCode As String
        <DataMember> Public Property Dutiable As Boolean
    End Class
End Namespace
