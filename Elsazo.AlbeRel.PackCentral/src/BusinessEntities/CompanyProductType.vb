Imports System.Runtime.Serialization

Namespace BusinessEntities

''' <summary>
''' A product type a company offers, as GetCompaniesProducts returns it.
''' </summary>
<DataContract()>
Public Class CompanyProductType

    <DataMember()>
    Public Property CompanyCode As String

    <DataMember()>
    Public Property ProductGroupCode As String

    <DataMember()>
    Public Property ProductTypeCode As String

    <DataMember()>
    Public Property Dutiable As Boolean

End Class

End Namespace
