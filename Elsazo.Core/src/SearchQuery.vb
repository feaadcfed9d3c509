' Holds a collection of search conditions and derives new queries from it, either filtering each
' condition by prefix or combining it with another query's conditions. Each derivation builds a
' fresh SearchQuery and leaves this query's Conditions collection unchanged.
Imports System.Linq

Public Class SearchQuery
    ''' <summary>
    ''' Starts as an empty List so that the constructors can add to it directly.
    ''' </summary>
    Public Property Conditions As System.Collections.Generic.ICollection(Of SearchCondition) = New System.Collections.Generic.List(Of SearchCondition)

    Public Sub New()
    End Sub

    Public Sub New(ByVal SearchCondition As SearchCondition)
        Conditions.Add(SearchCondition)
    End Sub

    Public Sub New(ByVal FilterByOptions As FilterByOptions)
        Conditions.Add(New SearchCondition(FilterByOptions))
    End Sub

    Public Function Exclude(ByVal StartingWith() As String) As SearchQuery
        Dim searchQ As New SearchQuery
        For Each sc As SearchCondition In Conditions
            searchQ.Conditions.Add(sc.Exclude(StartingWith))
        Next
        Return searchQ

    End Function

    Public Function Keep(ByVal StartingWith() As String, Optional ByVal RemoveStartingWith As Boolean = True) As SearchQuery
        Dim searchQ As New SearchQuery
        For Each sc As SearchCondition In Conditions
            searchQ.Conditions.Add(sc.Keep(StartingWith, RemoveStartingWith))
        Next
        Return searchQ

    End Function

    ''' <summary>
    ''' Pairs every condition of this query with every condition of the source. Each result
    ''' condition starts from this condition's criteria and appends the source condition's criteria,
    ''' so 2 conditions merged with 3 give 6. An empty source copies this query's conditions, and an
    ''' empty current query gives an empty result whatever the source holds.
    ''' </summary>
    Public Function Merge(ByVal SourceSearchQuery As SearchQuery) As SearchQuery
        Dim searchQ As New SearchQuery
        For Each sc As SearchCondition In Conditions
            If SourceSearchQuery.Conditions.Count > 0 Then
                For Each scc As SearchCondition In SourceSearchQuery.Conditions
                    Dim scCombined As New SearchCondition(sc.Criteria)
                    searchQ.Conditions.Add(scCombined)
                    For Each cr As FilterByOptions In scc.Criteria
                        scCombined.Criteria.Add(cr)
                    Next
                Next
            Else
                Dim scCombined As New SearchCondition(sc.Criteria)
                searchQ.Conditions.Add(scCombined)
            End If
        Next
        Return searchQ
    End Function
End Class
