Imports System.Linq.Expressions
Imports System.Runtime.CompilerServices

''' <summary>
''' Applies a SearchQuery to any IQueryable: a row is kept when all criteria of at least one
''' condition hold (a query without conditions keeps every row). Member names may be paths
''' ("Customer.Name"). PageIndex counts from 0; PageSize 0 returns every row.
''' </summary>
Public Module SearchQueryExtensions

    ''' <summary>
    ''' Filtering, ordering and paging are all composed onto one IQueryable. Nothing runs until the
    ''' returned sequence is enumerated, so a provider such as Entity Framework receives the whole
    ''' expression at once.
    ''' </summary>
    <Extension()> _
    Public Function Search(Of T)(ByVal Source As IQueryable(Of T),
                                 ByVal SearchQuery As SearchQuery,
                                 Optional ByVal OrderByList As IEnumerable(Of OrderByOptions) = Nothing,
                                 Optional ByVal PageSize As Integer = 0,
                                 Optional ByVal PageIndex As Integer = 0) As IEnumerable(Of T)

        ' Every lambda built below binds this same parameter, so filter and sort keys all refer to
        ' the same row.
        Dim Row = Expression.Parameter(GetType(T), "o")
        Dim Query As IQueryable(Of T) = Source

        If SearchQuery IsNot Nothing AndAlso SearchQuery.Conditions.Count > 0 Then
            Dim AnyCondition As Expression = Nothing
            For Each Condition As SearchCondition In SearchQuery.Conditions
                ' Each condition starts from True so criteria can be chained with AndAlso; a
                ' condition with no criteria stays True and keeps every row. Conditions [A, B] and
                ' [C] become (True AndAlso A AndAlso B) OrElse (True AndAlso C).
                Dim AllCriteria As Expression = Expression.Constant(True)
                For Each Criterion As FilterByOptions In Condition.Criteria
                    AllCriteria = Expression.AndAlso(AllCriteria, BuildCriterion(Row, Criterion))
                Next
                AnyCondition = If(AnyCondition Is Nothing, AllCriteria, Expression.OrElse(AnyCondition, AllCriteria))
            Next
            ' AnyCondition cannot be Nothing here, because at least one condition was folded in.
            Query = Query.Where(Expression.Lambda(Of Func(Of T, Boolean))(AnyCondition, Row))
        End If

        If OrderByList IsNot Nothing Then
            Dim First As Boolean = True
            For Each Order As OrderByOptions In OrderByList
                Dim Member = MemberPath(Row, Order.MemberName)
                ' The first key uses OrderBy and later keys use ThenBy, so earlier keys stay
                ' primary; another OrderBy would discard the earlier sort. Name ascending then
                ' Date descending gives OrderBy, then ThenByDescending.
                Dim MethodName As String = If(First, "OrderBy", "ThenBy") & If(Order.SortOrder = OrderByOptions.Order.Descending, "Descending", "")
                ' The key type is only known at run time, so the Queryable method is called
                ' through Expression.Call with Member.Type as its key type argument, and the
                ' lambda is quoted as Queryable methods expect.
                Query = Query.Provider.CreateQuery(Of T)(Expression.Call(GetType(Queryable), MethodName, New Type() {GetType(T), Member.Type},
                                                                          Query.Expression, Expression.Quote(Expression.Lambda(Member, Row))))
                First = False
            Next
        End If

        If PageSize > 0 Then
            ' Paging comes after filtering and ordering: PageSize 20 with PageIndex 2 skips 40
            ' rows and takes 20.
            Query = Query.Skip(PageSize * PageIndex).Take(PageSize)
        End If

        Return Query
    End Function

    Private Function MemberPath(ByVal Row As Expression, ByVal MemberName As String) As Expression
        Dim Member As Expression = Row
        ' Each dotted part walks one member, so "Customer.Name" becomes o.Customer.Name; an
        ' unknown part makes PropertyOrField throw.
        For Each Part As String In MemberName.Split("."c)
            Member = Expression.PropertyOrField(Member, Part)
        Next
        Return Member
    End Function

    Private Function BuildCriterion(ByVal Row As ParameterExpression, ByVal Criterion As FilterByOptions) As Expression
        Dim Member = MemberPath(Row, Criterion.MemberName)
        Dim MemberType As Type = Member.Type
        ' Values are converted to the underlying type of a Nullable, so an Integer? member
        ' converts input to Integer.
        Dim ValueType As Type = If(Nullable.GetUnderlyingType(MemberType), MemberType)

        Select Case Criterion.FilterOperator
            Case FilterByOptions.FilterOperatorOptions.EqualsToList
                Dim Values As New List(Of Object)
                For Each v As Object In DirectCast(Criterion.FilterFor, IEnumerable)
                    Values.Add(ConvertValue(v, ValueType))
                Next
                ' Values is a List(Of Object); Cast and ToList, called by reflection, turn it into
                ' a list of MemberType so Enumerable.Contains gets a matching type argument.
                ' FilterFor must be enumerable.
                Dim TypedValues = GetType(Enumerable).GetMethod("Cast").MakeGenericMethod(MemberType).Invoke(Nothing, New Object() {Values})
                TypedValues = GetType(Enumerable).GetMethod("ToList").MakeGenericMethod(MemberType).Invoke(Nothing, New Object() {TypedValues})
                Return Expression.Call(GetType(Enumerable), "Contains", New Type() {MemberType}, Expression.Constant(TypedValues), Member)

            Case FilterByOptions.FilterOperatorOptions.BeginsWith
                ' These three call the member's own string method, so the member must be a String;
                ' FilterFor goes through CStr.
                Return Expression.Call(Member, "StartsWith", Nothing, Expression.Constant(CStr(Criterion.FilterFor)))
            Case FilterByOptions.FilterOperatorOptions.Contains
                Return Expression.Call(Member, "Contains", Nothing, Expression.Constant(CStr(Criterion.FilterFor)))
            Case FilterByOptions.FilterOperatorOptions.EndsWith
                Return Expression.Call(Member, "EndsWith", Nothing, Expression.Constant(CStr(Criterion.FilterFor)))
        End Select

        ' The constant is typed as MemberType, so a Nullable member is compared with a Nullable
        ' constant of the same type.
        Dim Value As Expression = Expression.Constant(ConvertValue(Criterion.FilterFor, ValueType), MemberType)
        Dim Left As Expression = Member
        Dim Right As Expression = Value
        ' Strings are ordered through String.Compare against 0
        If MemberType Is GetType(String) AndAlso Criterion.FilterOperator >= FilterByOptions.FilterOperatorOptions.GreaterThan Then
            ' The test relies on the enum placing the ordering operators from GreaterThan onward.
            ' For example, Name > "M" becomes String.Compare(o.Name, "M") > 0.
            Left = Expression.Call(GetType(String), "Compare", Nothing, Member, Value)
            Right = Expression.Constant(0)
        End If

        Select Case Criterion.FilterOperator
            Case FilterByOptions.FilterOperatorOptions.EqualsTo
                Return Expression.Equal(Left, Right)
            Case FilterByOptions.FilterOperatorOptions.NotEqualsTo
                Return Expression.NotEqual(Left, Right)
            Case FilterByOptions.FilterOperatorOptions.GreaterThan
                Return Expression.GreaterThan(Left, Right)
            Case FilterByOptions.FilterOperatorOptions.GreaterThanOrEquals
                Return Expression.GreaterThanOrEqual(Left, Right)
            Case FilterByOptions.FilterOperatorOptions.LessThan
                Return Expression.LessThan(Left, Right)
            Case FilterByOptions.FilterOperatorOptions.LessThanOrEquals
                Return Expression.LessThanOrEqual(Left, Right)
            Case Else
                ' An operator handled by neither Select Case ends here.
                Throw New NotSupportedException(Criterion.FilterOperator.ToString)
        End Select
    End Function

    Private Function ConvertValue(ByVal Value As Object, ByVal ValueType As Type) As Object
        ' Nothing and values already of the target type pass through unchanged.
        If Value Is Nothing OrElse ValueType.IsInstanceOfType(Value) Then Return Value
        ' Enums are built from the raw value and Guids are parsed from text. Everything else uses
        ' ChangeType with the invariant culture, so "1.5" reads as 1.5 whatever the server
        ' culture.
        If ValueType.IsEnum Then Return [Enum].ToObject(ValueType, Value)
        If ValueType Is GetType(Guid) Then Return New Guid(Value.ToString)
        Return Convert.ChangeType(Value, ValueType, Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
