' Stand-in for the back offices behind the web services: each one's data, kept in one file under the data folder.
Imports System.Reflection

''' <summary>
''' One back office's records, made from its seed file on the first start and saved to the data
''' folder, where later starts read them back. A record is an element whose attributes carry the
''' members of the contract type it becomes.
''' </summary>
Public Class Store

    Private ReadOnly _Data As XElement

    Public Sub New(DataFolder As String, SeedFolder As String, Name As String)
        Dim FilePath = IO.Path.Combine(DataFolder, Name & ".xml")
        _Data = XElement.Load(If(IO.File.Exists(FilePath), FilePath, IO.Path.Combine(SeedFolder, Name & ".xml")))
        _Data.Save(FilePath)
    End Sub

    Public Function Elements(Kind As String) As IEnumerable(Of XElement)
        Return _Data.Elements(Kind)
    End Function

    ''' <summary>
    ''' The records of one kind, each as a T whose properties and fields take the values of the
    ''' attributes of the same name.
    ''' </summary>
    Public Function Records(Of T As New)(Kind As String) As List(Of T)
        Return Elements(Kind).Select(Function(o) Make(Of T)(o)).ToList
    End Function

    Public Shared Function Make(Of T As New)(Element As XElement) As T
        Dim Item As New T
        For Each Attribute In Element.Attributes
            Dim Member = GetType(T).GetMember(Attribute.Name.LocalName, MemberTypes.Property Or MemberTypes.Field, BindingFlags.Public Or BindingFlags.Instance).FirstOrDefault
            If TypeOf Member Is PropertyInfo Then
                Dim [Property] = DirectCast(Member, PropertyInfo)
                [Property].SetValue(Item, ValueOf(Attribute.Value, [Property].PropertyType), Nothing)
            ElseIf TypeOf Member Is FieldInfo Then
                Dim Field = DirectCast(Member, FieldInfo)
                Field.SetValue(Item, ValueOf(Attribute.Value, Field.FieldType))
            End If
        Next
        Return Item
    End Function

    Private Shared Function ValueOf(Text As String, Type As Type) As Object
        Dim Target = If(Nullable.GetUnderlyingType(Type), Type)
        If Target.IsEnum Then Return [Enum].Parse(Target, Text)
        If Target Is GetType(Guid) Then Return Guid.Parse(Text)
        Return Convert.ChangeType(Text, Target, CultureInfo.InvariantCulture)
    End Function

End Class

''' <summary>
''' The searches the web services send: a condition's criteria must all hold, and any one of a
''' query's conditions is enough; values compare as invariant text, ignoring case.
''' </summary>
Public Module Searching

    Public Function Where(Of T)(Items As IEnumerable(Of T), Criteria As IEnumerable(Of FilterByOptions)) As IEnumerable(Of T)
        If Criteria Is Nothing Then Return Items
        Return Items.Where(Function(Item) Criteria.All(Function(Criterion) Holds(Item, Criterion)))
    End Function

    Public Function Where(Of T)(Items As IEnumerable(Of T), Query As SearchQuery) As IEnumerable(Of T)
        If Query Is Nothing OrElse Query.Conditions Is Nothing OrElse Query.Conditions.Count = 0 Then Return Items
        Return Items.Where(Function(Item) Query.Conditions.Any(Function(Condition) Where({Item}, Condition.Criteria).Any))
    End Function

    Public Function OrderBy(Of T)(Items As IEnumerable(Of T), Orders As IEnumerable(Of OrderByOptions)) As List(Of T)
        Dim Sorted As IOrderedEnumerable(Of T) = Nothing
        For Each Order In If(Orders, Enumerable.Empty(Of OrderByOptions))
            Dim Key = Order.MemberName
            Dim Descending = Order.SortOrder = OrderByOptions.Order.Descending
            If Sorted Is Nothing Then
                Sorted = If(Descending, Items.OrderByDescending(Function(o) ValueOf(o, Key)), Items.OrderBy(Function(o) ValueOf(o, Key)))
            Else
                Sorted = If(Descending, Sorted.ThenByDescending(Function(o) ValueOf(o, Key)), Sorted.ThenBy(Function(o) ValueOf(o, Key)))
            End If
        Next
        Return If(Sorted, Items).ToList
    End Function

    ''' <summary>
    ''' One page of the items; a page size of 0 means all of them.
    ''' </summary>
    Public Function Page(Of T)(Items As List(Of T), PageSize As Integer, PageIndex As Integer) As List(Of T)
        If PageSize <= 0 Then Return Items
        Return Items.Skip(PageIndex * PageSize).Take(PageSize).ToList
    End Function

    Private Function ValueOf(Item As Object, Member As String) As Object
        Dim [Property] = Item.GetType.GetProperty(Member)
        If [Property] Is Nothing Then Throw New FaultException("Unknown member " & Member)
        Return [Property].GetValue(Item, Nothing)
    End Function

    Private Function Holds(Item As Object, Criterion As FilterByOptions) As Boolean
        Dim Value = ValueOf(Item, Criterion.MemberName)
        Select Case Criterion.FilterOperator
            Case FilterByOptions.FilterOperatorOptions.EqualsTo
                Return Same(Value, Criterion.FilterFor)
            Case FilterByOptions.FilterOperatorOptions.NotEqualsTo
                Return Not Same(Value, Criterion.FilterFor)
            Case FilterByOptions.FilterOperatorOptions.EqualsToList
                Return DirectCast(Criterion.FilterFor, IEnumerable).Cast(Of Object).Any(Function(o) Same(Value, o))
            Case Else
                Throw New FaultException("Not searched by " & Criterion.FilterOperator.ToString)
        End Select
    End Function

    Private Function Same(Value As Object, Wanted As Object) As Boolean
        Return String.Equals(Convert.ToString(Value, CultureInfo.InvariantCulture), Convert.ToString(Wanted, CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase)
    End Function

End Module
