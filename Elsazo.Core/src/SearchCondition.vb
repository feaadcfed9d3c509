''' <summary>
''' Holds a list of FilterByOptions criteria, built empty, from one item or by copying a sequence.
''' Exclude and Keep return a new SearchCondition and leave this one unchanged. Both match
''' MemberName prefixes ignoring case. Exclude carries the same FilterByOptions instances across,
''' while Keep builds new ones. With criteria Order.Id and Customer.Name and the prefix "customer.",
''' Exclude returns Order.Id and Keep returns Name. An empty prefix array makes Exclude keep every
''' criterion and Keep return none.
''' </summary>
Public Class SearchCondition
    Public Property Criteria As ICollection(Of FilterByOptions)

    Public Sub New()
        Criteria = New List(Of FilterByOptions)
    End Sub
    Public Sub New(ByVal FilterByOptions As FilterByOptions)
        Criteria = New List(Of FilterByOptions)
        Criteria.Add(FilterByOptions)
    End Sub
    Public Sub New(ByVal FilterByOptions As IEnumerable(Of FilterByOptions))
        Criteria = New List(Of FilterByOptions)
        For Each Crit As FilterByOptions In FilterByOptions
            Criteria.Add(Crit)
        Next
    End Sub

    Public Function Exclude(ByVal StartingWith As String()) As SearchCondition
        Dim OutCondition As New SearchCondition
        For Each Crit As FilterByOptions In Criteria
            Dim Excluded As Boolean = False
            For Each Prefix As String In StartingWith
                If Crit.MemberName.StartsWith(Prefix, StringComparison.InvariantCultureIgnoreCase) Then
                    Excluded = True
                    Exit For
                End If
            Next
            If Not Excluded Then OutCondition.Criteria.Add(Crit)
        Next
        Return OutCondition
    End Function
    ''' <summary>
    ''' Keeps only matching criteria, as new FilterByOptions with the prefix cut off when RemoveStartingWith is True; the first
    ''' matching prefix in array order wins. "Customer.Name" with "customer." gives "Name".
    ''' </summary>
    Public Function Keep(ByVal StartingWith As String(), Optional ByVal RemoveStartingWith As Boolean = True) As SearchCondition
        Dim OutCondition As New SearchCondition
        For Each Crit As FilterByOptions In Criteria
            For Each Prefix As String In StartingWith
                If Crit.MemberName.StartsWith(Prefix, StringComparison.InvariantCultureIgnoreCase) Then
                    Dim KeepCrit As New FilterByOptions(If(RemoveStartingWith, Crit.MemberName.Remove(0, Prefix.Length), Crit.MemberName), Crit.FilterOperator, Crit.FilterFor)
                    OutCondition.Criteria.Add(KeepCrit)
                    Exit For
                End If
            Next
        Next
        Return OutCondition
    End Function

End Class
