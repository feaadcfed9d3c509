' Carries a customer's name, status code, size and source fields and audit values as a data
' contract under the shared namespace constant.
Imports System.ServiceModel
Imports System.Runtime.Serialization

''' <summary>
''' Describes the structure of the Customer object
''' </summary>
<DataContract(NameSpace:=Constants.NOUNS.NS_ELSAZO_REACH_8_v1_0)>
<Serializable()> _
Public Class Customer

    Public Sub New()

    End Sub

    <DataMember()> _
    Public Property CustomerID As Integer

    <DataMember()> _
    Public Property CustomerName As String

    <DataMember()> _
    Public Property Status As Integer

    <DataMember()> _
    Public Property Band As String

    ''' <summary>
    ''' NoofEmployees and Source are nullable, so unknown values stay Nothing, whereas Status
    ''' defaults to 0.
    ''' </summary>
    <DataMember()> _
    Public Property NoofEmployees As Nullable(Of Integer)

    <DataMember()> _
    Public Property Website As String

    <DataMember()> _
    Public Property Source As Nullable(Of Integer)

    <DataMember()> _
    Public Property Brands As String

    <DataMember()> _
    Public Property Deleted As Boolean

    <DataMember()> _
    Public Property ModifiedBy As String

    <DataMember()> _
    Public Property ModifiedDate As DateTime

    <DataMember()> _
    Public Property CreatedBy As String

    ''' <summary>
    ''' TS and ModifiedDate are not nullable and serialize as DateTime.MinValue when never set.
    ''' </summary>
    <DataMember()> _
    Public Property TS As DateTime

End Class
