' Subcategory record sent through WCF serialization, holding both a raw category number and the
' linked category object.
Imports System.Runtime.Serialization
Imports System.ServiceModel

''' <summary>
''' IsReference makes the serializer write each instance once and refer back to it, so shared or
''' circular object graphs round-trip without duplicates.
''' </summary>
<DataContract(IsReference:=True)> _
Public Class ArticleSubcategory

#Region "Property Change"

#End Region

#Region "Properties"

    <DataMember()> _
    Public Property ID As Integer

    <DataMember()> _
    Public Property Category As Integer

    <DataMember()> _
    Public Property SubCatName As String

    ''' <summary>
    ''' Overridable, so a derived type can replace how the linked category is supplied.
    ''' </summary>
    <DataMember()> _
    Public Overridable Property ArticlesCategory As ArticleCategory

#End Region


End Class
