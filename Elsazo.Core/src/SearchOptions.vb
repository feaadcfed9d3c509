Imports System.Runtime.Serialization

''' <summary>
''' A search: every filter must hold (AND), and the rows come back in the given order.
''' </summary>
<Serializable(), DataContract()> _
Public Class SearchOptions

    <DataMember()> _
    Public Property FilterOptions As IList(Of FilterByOptions) = New List(Of FilterByOptions)

    <DataMember()> _
    Public Property OrderOptions As IList(Of OrderByOptions) = New List(Of OrderByOptions)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' One filter: MemberName equals FilterFor.
    ''' </summary>
    Public Sub New(ByVal MemberName As String, ByVal FilterFor As Object)
        FilterOptions.Add(New FilterByOptions(MemberName, FilterByOptions.FilterOperatorOptions.EqualsTo, FilterFor))
    End Sub

End Class
