Imports System.Runtime.Serialization

''' <summary>
''' One condition of a search: the member compared, how, and the value. For EqualsToList the
''' value is a List(Of T).
''' </summary>
<Serializable(), DataContract()> _
<KnownType(GetType(List(Of String))), KnownType(GetType(List(Of Integer)))> _
Public Class FilterByOptions

    <DataContract()> _
    Public Enum FilterOperatorOptions
        <EnumMember()> EqualsTo = 1
        <EnumMember()> NotEqualsTo
        <EnumMember()> EqualsToList
        <EnumMember()> BeginsWith
        <EnumMember()> Contains
        <EnumMember()> EndsWith
        <EnumMember()> GreaterThan
        <EnumMember()> GreaterThanOrEquals
        <EnumMember()> LessThan
        <EnumMember()> LessThanOrEquals
    End Enum

    <DataMember()> _
    Public Property MemberName As String
    <DataMember()> _
    Public Property FilterOperator As FilterOperatorOptions
    <DataMember()> _
    Public Property FilterFor As Object

    Public Sub New(ByVal MemberName As String, ByVal FilterOperator As FilterOperatorOptions, ByVal FilterFor As Object)
        _MemberName = MemberName
        _FilterOperator = FilterOperator
        _FilterFor = FilterFor
    End Sub

End Class
