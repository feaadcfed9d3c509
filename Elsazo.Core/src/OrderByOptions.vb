Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization

''' <summary>
''' Pairs a member name with a sort direction, both carried by data contract serialization; the
''' derived class adds no members and only forwards its two constructor arguments.
''' </summary>
<Serializable(), DataContract()> _
Public Class OrderByOptions
    <DataContract()> _
    Public Enum Order
        ''' <summary>
        ''' Descending follows as 2; an unset SortOrder stays 0.
        ''' </summary>
        <EnumMember()> Ascending = 1
        <EnumMember()> Descending
    End Enum

    <DataMember()> _
    Public Property MemberName As String
    <DataMember()> _
    Public Property SortOrder As Order

    Public Sub New(ByVal MemberName As String, ByVal SortOrder As Order)
        _MemberName = MemberName
        _SortOrder = SortOrder
    End Sub

    Public Sub New()
    End Sub
End Class

<Serializable(), DataContract()> _
Public Class OrderByOptionsTyped
    Inherits OrderByOptions

    Public Sub New(ByVal MemberName As String, ByVal SortOrder As Order)
        MyBase.New(MemberName, SortOrder)
    End Sub

End Class
