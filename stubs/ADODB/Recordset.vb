' Stand-in for ADO's Recordset (ADODB.Recordset, RecordsetClass, Fields, Field): a disconnected set of rows with a current-row cursor.

''' <summary>
''' Rows of named fields and a cursor on one of them. Field names are matched without regard to
''' case, as ADO does; a field without a value holds DBNull.
''' </summary>
Public Class Recordset

    Private ReadOnly _Names As New List(Of String)
    Private ReadOnly _Rows As New List(Of Object())
    Private _Position As Integer

    Public Sub New()
        Fields = New Fields(Me)
    End Sub

    Public ReadOnly Property Fields As Fields

    Public ReadOnly Property RecordCount As Integer
        Get
            Return _Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' True once the cursor has moved past the last row, and always for a set without rows.
    ''' </summary>
    Public ReadOnly Property EOF As Boolean
        Get
            Return _Position >= _Rows.Count
        End Get
    End Property

    Public Sub MoveFirst()
        _Position = 0
    End Sub

    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        _Position += 1
    End Sub

    ''' <summary>
    ''' Adds a row with every field empty and makes it the current row.
    ''' </summary>
    Public Sub AddNew()
        Dim Row(_Names.Count - 1) As Object
        For Index = 0 To Row.Length - 1
            Row(Index) = DBNull.Value
        Next
        _Rows.Add(Row)
        _Position = _Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Loads the rows a Stream holds in ADO's XML form: the field names from the schema's
    ''' AttributeType elements, then one z:row element a row, its attributes the field values.
    ''' </summary>
    Public Sub Open(Source As Object)
        Dim Document = XDocument.Parse(CType(Source, Stream).ReadText())
        For Each Name In Document.Descendants.Where(Function(o) o.Name.LocalName = "AttributeType").Select(Function(o) o.Attribute("name").Value)
            Fields.Append(Name)
        Next
        For Each Row In Document.Descendants.Where(Function(o) o.Name.LocalName = "row" AndAlso o.Name.NamespaceName = "#RowsetSchema")
            AddNew()
            For Each Attribute In Row.Attributes
                If IndexOf(Attribute.Name.LocalName) < 0 Then Fields.Append(Attribute.Name.LocalName)
                Fields(Attribute.Name.LocalName).Value = Attribute.Value
            Next
        Next
        MoveFirst()
    End Sub

    Friend Function IndexOf(Name As String) As Integer
        Return _Names.FindIndex(Function(o) String.Equals(o, Name, StringComparison.OrdinalIgnoreCase))
    End Function

    Friend ReadOnly Property Names As List(Of String)
        Get
            Return _Names
        End Get
    End Property

    ''' <summary>
    ''' A new field gets an empty value in every row already there.
    ''' </summary>
    Friend Sub AddName(Name As String)
        _Names.Add(Name)
        For Index = 0 To _Rows.Count - 1
            Dim Row = _Rows(Index)
            ReDim Preserve Row(_Names.Count - 1)
            Row(_Names.Count - 1) = DBNull.Value
            _Rows(Index) = Row
        Next
    End Sub

    Friend Property FieldValue(Index As Integer) As Object
        Get
            Return CurrentRow()(Index)
        End Get
        Set(value As Object)
            CurrentRow()(Index) = If(value Is Nothing, DBNull.Value, value)
        End Set
    End Property

    Private Function CurrentRow() As Object()
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        Return _Rows(_Position)
    End Function

End Class

''' <summary>
''' The creatable class of the recordset, as ADO's type library names it.
''' </summary>
Public Class RecordsetClass
    Inherits Recordset
End Class

''' <summary>
''' The fields of a recordset, found by name or by position.
''' </summary>
Public Class Fields
    Implements IEnumerable(Of Field)

    Private ReadOnly _Recordset As Recordset

    Friend Sub New(Recordset As Recordset)
        _Recordset = Recordset
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _Recordset.Names.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            Dim Position As Integer = If(TypeOf Index Is String, _Recordset.IndexOf(CStr(Index)), CInt(Index))
            If Position < 0 OrElse Position >= Count Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
            Return New Field(_Recordset, Position)
        End Get
    End Property

    Public Sub Append(Name As String)
        If _Recordset.IndexOf(Name) >= 0 Then Throw New ArgumentException("The field " & Name & " is already in the recordset.")
        _Recordset.AddName(Name)
    End Sub

    Public Function GetEnumerator() As IEnumerator(Of Field) Implements IEnumerable(Of Field).GetEnumerator
        Return Enumerable.Range(0, Count).Select(Function(o) New Field(_Recordset, o)).GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function

End Class

''' <summary>
''' One field of the recordset's current row.
''' </summary>
Public Class Field

    Private ReadOnly _Recordset As Recordset
    Private ReadOnly _Index As Integer

    Friend Sub New(Recordset As Recordset, Index As Integer)
        _Recordset = Recordset
        _Index = Index
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _Recordset.Names(_Index)
        End Get
    End Property

    Public Property Value As Object
        Get
            Return _Recordset.FieldValue(_Index)
        End Get
        Set(value As Object)
            _Recordset.FieldValue(_Index) = value
        End Set
    End Property

End Class
