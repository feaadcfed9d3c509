' Stands in for DevExpress XtraGrid views: rows, focus, selection, editing, filter and sort over a DataGridView.

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A view of a grid's data; the grid's MainView is the one shown.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _GridControl As GridControl

        Public Property Name As String = String.Empty
        Public Property Tag As Object
        Public Property ViewCaption As String = String.Empty

        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler

        Public Property GridControl As GridControl
            Get
                Return _GridControl
            End Get
            Set(value As GridControl)
                If value Is _GridControl Then Return
                If value IsNot Nothing AndAlso Not value.ViewCollection.Contains(Me) Then
                    value.ViewCollection.Add(Me)
                Else
                    SetGridControl(value)
                End If
            End Set
        End Property

        Friend Sub SetGridControl(grid As GridControl)
            _GridControl = grid
        End Sub

        Public ReadOnly Property DataSource As Object
            Get
                If _GridControl Is Nothing Then Return Nothing
                Return _GridControl.DataSource
            End Get
        End Property

        ''' <summary>True while this view is the one its grid shows.</summary>
        Friend ReadOnly Property IsActive As Boolean
            Get
                Return _GridControl IsNot Nothing AndAlso _GridControl.MainView Is Me
            End Get
        End Property

        Private _InitCount As Integer

        Friend ReadOnly Property IsInitializing As Boolean
            Get
                Return _InitCount > 0
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _InitCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _InitCount > 0 Then _InitCount -= 1
            If _InitCount = 0 Then OnEndInit()
        End Sub

        Friend Overridable Sub OnEndInit()
        End Sub

        Friend Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub OnDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Friend Sub OnMouseDown(e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub

        Friend Sub OnKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Friend Sub OnKeyPress(e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub
    End Class

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    ''' <summary>
    ''' The filter of a view: NonColumnFilter holds a condition in the forms
    ''' "Field = value" or "Field LIKE '%text%'" (conditions joined by AND).
    ''' </summary>
    Public Class ViewFilter
        Private ReadOnly _View As ColumnView
        Private _NonColumnFilter As String = String.Empty

        Friend Sub New(view As ColumnView)
            _View = view
        End Sub

        Public Property NonColumnFilter As String
            Get
                Return _NonColumnFilter
            End Get
            Set(value As String)
                _NonColumnFilter = If(value, String.Empty)
                _View.OnFilterChanged()
            End Set
        End Property

        Friend ReadOnly Property IsEmpty As Boolean
            Get
                Return _NonColumnFilter.Trim().Length = 0
            End Get
        End Property

        Public Sub Clear()
            NonColumnFilter = String.Empty
        End Sub

        ''' <summary>Whether a row passes the filter; the row's fields are read with the given properties.</summary>
        Friend Function Matches(row As Object, props As PropertyDescriptorCollection) As Boolean
            ' Parts that are not a single "=", "<>" or "LIKE" condition are skipped as if absent,
            ' and a field the rows lack fails every row. DevExpress parses its full criteria
            ' language instead, with OR, comparisons, functions and brackets. Data views take the
            ' string as a DataView.RowFilter, and a filter that fails to parse there is dropped.
            For Each part As String In System.Text.RegularExpressions.Regex.Split(_NonColumnFilter, "\s+AND\s+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                If part.Trim().Length = 0 Then Continue For
                Dim m = System.Text.RegularExpressions.Regex.Match(part, "^\s*\[?(\w+)\]?\s*(=|<>|LIKE)\s*(.*?)\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                If Not m.Success Then Continue For
                Dim pd As PropertyDescriptor = props.Find(m.Groups(1).Value, True)
                If pd Is Nothing Then Return False
                Dim value As Object = pd.GetValue(row)
                Dim text As String = If(value Is Nothing OrElse IsDBNull(value), String.Empty, value.ToString())
                Dim operand As String = m.Groups(3).Value
                If operand.StartsWith("'") AndAlso operand.EndsWith("'") AndAlso operand.Length >= 2 Then operand = operand.Substring(1, operand.Length - 2).Replace("''", "'")
                Dim ok As Boolean
                Select Case m.Groups(2).Value.ToUpperInvariant()
                    Case "LIKE"
                        Dim pattern As String = "^" & System.Text.RegularExpressions.Regex.Escape(operand).Replace("%", ".*").Replace("_", ".") & "$"
                        ok = System.Text.RegularExpressions.Regex.IsMatch(text, pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline)
                    Case Else
                        Dim a, b As Decimal
                        If Decimal.TryParse(text, a) AndAlso Decimal.TryParse(operand, b) Then
                            ok = (a = b)
                        Else
                            ok = String.Equals(text.Trim(), operand.Trim(), StringComparison.OrdinalIgnoreCase)
                        End If
                        If m.Groups(2).Value = "<>" Then ok = Not ok
                End Select
                If Not ok Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>The rows a view shows after its filter and sort: the same row objects as the source, with its fields.</summary>
    Friend Class ViewList
        Inherits ArrayList
        Implements ITypedList

        Private ReadOnly _Source As IList

        Friend Sub New(source As IList)
            _Source = source
        End Sub

        Public Function GetItemProperties(listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            Return ListBindingHelper.GetListItemProperties(_Source)
        End Function

        Public Function GetListName(listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
            Return String.Empty
        End Function
    End Class

    Public Class RowObjectEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class

    Public Delegate Sub RowObjectEventHandler(sender As Object, e As RowObjectEventArgs)

    ''' <summary>
    ''' Only the new handle is carried. DevExpress's FocusedRowChangedEventArgs also gives
    ''' PrevFocusedRowHandle, which this class has no property for.
    ''' </summary>
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(focusedRowHandle As Integer)
            Me.FocusedRowHandle = focusedRowHandle
        End Sub

        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As XtraGrid.Columns.GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As XtraGrid.Columns.GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    ''' <summary>
    ''' A view with columns. It shows its rows in the grid's DataGridView while it is the main
    ''' view; the row data, focus and filter stay with the view, so calls on a view that is not
    ''' shown still work on the grid's data source.
    ''' </summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private _List As IList = New Object() {}
        Private _Props As PropertyDescriptorCollection = PropertyDescriptorCollection.Empty
        Private _FocusedRowHandle As Integer = XtraGrid.GridControl.InvalidRowHandle
        Private _Syncing As Boolean
        Private _Attached As Boolean
        Private _Editor As Control
        Private ReadOnly _Editors As New Dictionary(Of XtraEditors.Repository.RepositoryItem, Control)
        Private _EditorCell As Point
        Private _EditorCancelled As Boolean
        Private ReadOnly _CellEdits As New Dictionary(Of Long, XtraEditors.Repository.RepositoryItem)
        Private _LastRowCount As Integer = -1
        Private _BuiltFields As String

        Public ReadOnly Property Columns As XtraGrid.Columns.GridColumnCollection
        Public ReadOnly Property SortInfo As XtraGrid.Columns.GridColumnSortInfoCollection
        Public ReadOnly Property ActiveFilter As ViewFilter
        ''' <summary>
        ''' Rebind never reads ActiveFilterEnabled, so setting it False leaves the filter applied
        ''' here. In DevExpress, False turns the active filter off while keeping it.
        ''' </summary>
        Public Property ActiveFilterEnabled As Boolean = True

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler
        ''' <summary>
        ''' SetRowCellValue raises this just before it stores the converted value, once per stored
        ''' cell, and no CellValueChanged event exists here. DevExpress raises CellValueChanging as
        ''' the user changes an open editor, and CellValueChanged once a cell's value has been set.
        ''' </summary>
        Public Event CellValueChanging As CellValueChangedEventHandler
        ''' <summary>
        ''' This is raised after every single cell stored from an editor or a check-box click.
        ''' DevExpress raises RowUpdated once a row's edits are posted as a whole.
        ''' </summary>
        Public Event RowUpdated As RowObjectEventHandler
        Public Event RowCountChanged As EventHandler

        Protected Sub New()
            Columns = New XtraGrid.Columns.GridColumnCollection(Me)
            SortInfo = New XtraGrid.Columns.GridColumnSortInfoCollection(Me)
            ActiveFilter = New ViewFilter(Me)
        End Sub

        Friend ReadOnly Property DataGrid As GridDataView
            Get
                If Not IsActive Then Return Nothing
                Return GridControl.Grid
            End Get
        End Property

        Friend ReadOnly Property IsAttached As Boolean
            Get
                Return _Attached AndAlso IsActive
            End Get
        End Property

        ' ---------------- showing the view ----------------

        ''' <summary>Makes this view the one the grid's DataGridView shows.</summary>
        Friend Sub Attach()
            If Not IsActive OrElse GridControl.IsInitializing Then Return
            _Attached = True
            Dim g As GridDataView = GridControl.Grid
            g.View = Me
            ConfigureGrid(g)
            Rebind(True)
        End Sub

        Friend Sub Detach()
            CloseEditor()
            _Attached = False
            Dim g As GridDataView = If(GridControl Is Nothing, Nothing, GridControl.Grid)
            If g IsNot Nothing AndAlso g.View Is Me Then
                g.View = Nothing
                g.DataSource = Nothing
                g.Columns.Clear()
            End If
            For Each c As XtraGrid.Columns.GridColumn In Columns
                c.GridColumnCell = Nothing
            Next
        End Sub

        ''' <summary>Applies the view's options to the DataGridView.</summary>
        Friend Overridable Sub ConfigureGrid(g As GridDataView)
            g.MultiSelect = AllowMultiSelect
            g.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            g.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            g.AllowUserToOrderColumns = True
            g.AllowUserToResizeColumns = True
            GridControl.CaptionLabel.Visible = False
            GridControl.FooterLabel.Visible = False
            GridControl.NewRowLink.Visible = False
        End Sub

        Friend Overridable ReadOnly Property AllowMultiSelect As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Overridable ReadOnly Property CanEdit As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overridable ReadOnly Property CanSortByHeader As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overridable Function ColumnShown(c As XtraGrid.Columns.GridColumn) As Boolean
            Return c.Visible
        End Function

        ''' <summary>Builds the DataGridView columns from this view's columns.</summary>
        Friend Sub BuildColumns()
            Dim g As GridDataView = DataGrid
            If g Is Nothing Then Return
            g.Columns.Clear()
            For Each c As XtraGrid.Columns.GridColumn In Columns
                c.GridColumnCell = Nothing
            Next
            For Each c As XtraGrid.Columns.GridColumn In Columns
                Dim dc As DataGridViewColumn
                Select Case c.RealColumnEdit.CellKind
                    Case XtraEditors.Repository.CellKind.Check : dc = New DataGridViewCheckBoxColumn() With {.ThreeState = False}
                    Case XtraEditors.Repository.CellKind.Picture : dc = New DataGridViewImageColumn() With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                    Case Else : dc = New DataGridViewTextBoxColumn()
                End Select
                dc.Name = If(String.IsNullOrEmpty(c.Name), c.FieldName, c.Name)
                If _Props.Find(c.FieldName, True) IsNot Nothing Then dc.DataPropertyName = _Props.Find(c.FieldName, True).Name
                dc.HeaderText = c.GetCaption()
                dc.ReadOnly = True
                dc.SortMode = DataGridViewColumnSortMode.Programmatic
                dc.MinimumWidth = 5
                If c.Width > 0 Then dc.Width = c.Width
                dc.Tag = c
                If c.DisplayFormat.FormatType <> Utils.FormatType.None Then dc.DefaultCellStyle.Format = c.DisplayFormat.FormatString
                g.Columns.Add(dc)
                c.GridColumnCell = dc
            Next
            ArrangeColumns()
        End Sub

        ''' <summary>Shows the shown columns in VisibleIndex order, the others hidden behind them.</summary>
        Friend Sub ArrangeColumns()
            If DataGrid Is Nothing Then Return
            Dim shown = Columns.Where(Function(c) c.GridColumnCell IsNot Nothing AndAlso ColumnShown(c)).OrderBy(Function(c) c.VisibleIndex).ToList()
            Dim hidden = Columns.Where(Function(c) c.GridColumnCell IsNot Nothing AndAlso Not ColumnShown(c)).ToList()
            Dim i As Integer = 0
            For Each c As XtraGrid.Columns.GridColumn In shown.Concat(hidden)
                c.GridColumnCell.Visible = ColumnShown(c)
                c.GridColumnCell.DisplayIndex = i
                i += 1
            Next
            For Each c As XtraGrid.Columns.GridColumn In Columns
                If c.GridColumnCell IsNot Nothing Then c.GridColumnCell.HeaderCell.SortGlyphDirection = If(c.SortOrder = Data.ColumnSortOrder.Ascending, SortOrder.Ascending, If(c.SortOrder = Data.ColumnSortOrder.Descending, SortOrder.Descending, SortOrder.None))
            Next
        End Sub

        Friend Sub OnColumnChanged(c As XtraGrid.Columns.GridColumn, rebuild As Boolean)
            If Not IsAttached Then Return
            If rebuild Then
                BuildColumns()
            Else
                ArrangeColumns()
            End If
        End Sub

        Friend Sub OnSortChanged()
            If IsAttached Then Rebind(False)
        End Sub

        Friend Sub OnFilterChanged()
            If IsAttached Then Rebind(False) Else RaiseEvent RowCountChanged(Me, EventArgs.Empty)
        End Sub

        ' ---------------- the rows ----------------

        ''' <summary>Reads the grid's data source through this view's filter and sort and shows the result.</summary>
        Friend Sub Rebind(newSource As Boolean)
            ' An in-place editor stays open over the same rows read again, so its value is still posted.
            If newSource Then CloseEditor()
            _CellEdits.Clear()
            Dim oldFocus As Integer = _FocusedRowHandle
            Dim oldColumn As XtraGrid.Columns.GridColumn = FocusedColumn
            Dim src As Object = If(GridControl Is Nothing, Nothing, GridControl.DataSource)
            Dim bound As Object = src
            If src Is Nothing Then
                _List = New Object() {}
                _Props = PropertyDescriptorCollection.Empty
            Else
                Dim list As IList = ListBindingHelper.GetList(src, String.Empty)
                If list Is Nothing Then list = New Object() {}
                _Props = ListBindingHelper.GetListItemProperties(list)
                Dim sorted = SortColumns()
                If ActiveFilter.IsEmpty AndAlso sorted.Count = 0 Then
                    _List = list
                ElseIf TypeOf list Is DataView Then
                    Dim dv As New DataView(DirectCast(list, DataView).Table)
                    Try
                        dv.RowFilter = ActiveFilter.NonColumnFilter
                    Catch ex As Exception
                        dv.RowFilter = String.Empty
                    End Try
                    dv.Sort = String.Join(", ", sorted.Select(Function(c) "[" & c.FieldName & "]" & If(c.SortOrder = Data.ColumnSortOrder.Descending, " DESC", " ASC")))
                    _List = dv
                    bound = dv
                Else
                    Dim vl As New ViewList(list)
                    For Each row As Object In list
                        If ActiveFilter.IsEmpty OrElse ActiveFilter.Matches(row, _Props) Then vl.Add(row)
                    Next
                    If sorted.Count > 0 Then SortRows(vl, sorted)
                    _List = vl
                    bound = vl
                End If
            End If

            Dim g As GridDataView = DataGrid
            If g IsNot Nothing AndAlso _Attached Then
                _Syncing = True
                Try
                    Dim firstRow As Integer = If(g.Rows.Count > 0, g.FirstDisplayedScrollingRowIndex, -1)
                    g.DataSource = Nothing
                    ' The columns are made again only when the fields of the rows differ.
                    Dim fields As String = String.Join(",", _Props.Cast(Of PropertyDescriptor)().Select(Function(p) p.Name))
                    If newSource OrElse fields <> _BuiltFields OrElse g.Columns.Count = 0 Then
                        BuildColumns()
                        _BuiltFields = fields
                    Else
                        ArrangeColumns()
                    End If
                    If bound IsNot Nothing Then g.DataSource = bound
                    If firstRow > 0 AndAlso firstRow < g.Rows.Count Then g.FirstDisplayedScrollingRowIndex = firstRow
                Finally
                    _Syncing = False
                End Try
                UpdateDecorations()
            End If

            Dim newFocus As Integer
            If IsValidRowHandle(oldFocus) AndAlso Not newSource Then
                newFocus = oldFocus
            ElseIf _List.Count > 0 Then
                newFocus = 0
            Else
                newFocus = XtraGrid.GridControl.InvalidRowHandle
            End If
            ' A new data source focuses its first row afresh; otherwise the event only follows a change.
            If newSource Then _FocusedRowHandle = XtraGrid.GridControl.InvalidRowHandle
            SetFocusedRow(newFocus)
            ' The same rows read again keep the focused column too, as the grid keeps it.
            If Not newSource Then FocusedColumn = oldColumn
            If _LastRowCount <> _List.Count Then
                _LastRowCount = _List.Count
                RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Private Function SortColumns() As List(Of XtraGrid.Columns.GridColumn)
            ' Grouped columns only sort ahead of the other sort columns. No group rows are built,
            ' so the rows stay a flat list, unlike DevExpress, which shows a group row above each
            ' group.
            Dim grouped = Columns.Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).ToList()
            Dim sorted = Columns.Where(Function(c) c.GroupIndex < 0 AndAlso c.SortOrder <> Data.ColumnSortOrder.None).OrderBy(Function(c) c.SortIndex).ToList()
            Return grouped.Concat(sorted).Where(Function(c) _Props.Find(c.FieldName, True) IsNot Nothing).ToList()
        End Function

        Private Sub SortRows(rows As ArrayList, sorted As List(Of XtraGrid.Columns.GridColumn))
            Dim keyed = rows.Cast(Of Object)().Select(Function(r, i) New With {.Row = r, .Index = i}).ToList()
            keyed.Sort(Function(a, b)
                           For Each c As XtraGrid.Columns.GridColumn In sorted
                               Dim pd As PropertyDescriptor = _Props.Find(c.FieldName, True)
                               Dim r As Integer = CompareValues(pd.GetValue(a.Row), pd.GetValue(b.Row))
                               If c.SortOrder = Data.ColumnSortOrder.Descending Then r = -r
                               If r <> 0 Then Return r
                           Next
                           Return a.Index.CompareTo(b.Index)
                       End Function)
            rows.Clear()
            For Each k In keyed
                rows.Add(k.Row)
            Next
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing OrElse IsDBNull(a) Then Return If(b Is Nothing OrElse IsDBNull(b), 0, -1)
            If b Is Nothing OrElse IsDBNull(b) Then Return 1
            If TypeOf a Is IComparable AndAlso a.GetType() Is b.GetType() Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        ''' <summary>Caption, new-row link and footer as the options ask.</summary>
        Friend Overridable Sub UpdateDecorations()
        End Sub

        ''' <summary>
        ''' No group rows exist here, so RowCount always equals DataRowCount. In DevExpress,
        ''' RowCount also counts the group rows shown.
        ''' </summary>
        Public Overridable ReadOnly Property RowCount As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < _List.Count
        End Function

        ''' <summary>
        ''' This always returns False because rows are never grouped here. In DevExpress, group rows
        ''' have negative handles and this returns True for them.
        ''' </summary>
        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return False
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return _List(rowHandle)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(_FocusedRowHandle)
        End Function

        ''' <summary>The position of a row in the data source (the row handle counts the shown order).</summary>
        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return -1
            Dim src As IList = ListBindingHelper.GetList(GridControl.DataSource, String.Empty)
            If TypeOf row Is DataRowView Then Return DirectCast(row, DataRowView).Row.Table.Rows.IndexOf(DirectCast(row, DataRowView).Row)
            Return src.IndexOf(row)
        End Function

        Public Function GetFocusedDataSourceRowIndex() As Integer
            Return GetDataSourceRowIndex(_FocusedRowHandle)
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            If GridControl Is Nothing Then Return XtraGrid.GridControl.InvalidRowHandle
            Dim src As IList = ListBindingHelper.GetList(GridControl.DataSource, String.Empty)
            If src Is Nothing OrElse dataSourceIndex < 0 OrElse dataSourceIndex >= src.Count Then Return XtraGrid.GridControl.InvalidRowHandle
            Dim i As Integer = _List.IndexOf(src(dataSourceIndex))
            Return If(i < 0, XtraGrid.GridControl.InvalidRowHandle, i)
        End Function

        ''' <summary>
        ''' A handle doubles as its visible index here because no rows are grouped or collapsed. In
        ''' DevExpress the two differ once rows are grouped.
        ''' </summary>
        Public Function GetVisibleIndex(rowHandle As Integer) As Integer
            Return If(IsValidRowHandle(rowHandle), rowHandle, -1)
        End Function

        Public Function GetVisibleRowHandle(visibleIndex As Integer) As Integer
            Return If(IsValidRowHandle(visibleIndex), visibleIndex, XtraGrid.GridControl.InvalidRowHandle)
        End Function

        Public Function GetNextVisibleRow(visibleIndex As Integer) As Integer
            Return If(visibleIndex + 1 < _List.Count, visibleIndex + 1, -1)
        End Function

        Public Function GetPrevVisibleRow(visibleIndex As Integer) As Integer
            Return If(visibleIndex - 1 >= 0 AndAlso visibleIndex - 1 < _List.Count, visibleIndex - 1, -1)
        End Function

        Private Function Descriptor(column As XtraGrid.Columns.GridColumn) As PropertyDescriptor
            If column Is Nothing Then Return Nothing
            Return _Props.Find(column.FieldName, True)
        End Function

        Private Function Descriptor(fieldName As String) As PropertyDescriptor
            Return _Props.Find(fieldName, True)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As XtraGrid.Columns.GridColumn) As Object
            Dim row As Object = GetRow(rowHandle)
            Dim pd As PropertyDescriptor = Descriptor(column)
            If row Is Nothing OrElse pd Is Nothing Then Return Nothing
            Return pd.GetValue(row)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return GetRowCellValue(rowHandle, If(Columns.ColumnByFieldName(fieldName), New XtraGrid.Columns.GridColumn() With {.FieldName = fieldName}))
        End Function

        Friend Function GetRowCellDisplayText(rowHandle As Integer, column As XtraGrid.Columns.GridColumn) As String
            Return CellEditor(rowHandle, column).GetDisplayText(GetRowCellValue(rowHandle, column))
        End Function

        Public Function GetFocusedDisplayText() As String
            Dim c As XtraGrid.Columns.GridColumn = FocusedColumn
            If c Is Nothing Then c = Columns.Where(Function(x) ColumnShown(x)).OrderBy(Function(x) x.VisibleIndex).FirstOrDefault()
            If c Is Nothing OrElse Not IsValidRowHandle(_FocusedRowHandle) Then Return String.Empty
            Return GetRowCellDisplayText(_FocusedRowHandle, c)
        End Function

        ''' <summary>Stores a value in a row's field, converted to the field's type, and raises CellValueChanged.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, column As XtraGrid.Columns.GridColumn, value As Object)
            Dim row As Object = GetRow(rowHandle)
            Dim pd As PropertyDescriptor = Descriptor(column)
            If row Is Nothing OrElse pd Is Nothing OrElse pd.IsReadOnly Then Return
            Dim converted As Object = ConvertTo(value, pd.PropertyType)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, column, converted))
            pd.SetValue(row, converted)
            If TypeOf row Is DataRowView Then DirectCast(row, DataRowView).EndEdit()
            If DataGrid IsNot Nothing AndAlso rowHandle < DataGrid.Rows.Count Then DataGrid.InvalidateRow(rowHandle)
            UpdateDecorations()
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            SetRowCellValue(rowHandle, If(Columns.ColumnByFieldName(fieldName), New XtraGrid.Columns.GridColumn() With {.FieldName = fieldName}), value)
        End Sub

        Private Shared Function ConvertTo(value As Object, type As Type) As Object
            If value Is Nothing OrElse IsDBNull(value) Then
                If type Is GetType(String) OrElse Not type.IsValueType OrElse Nullable.GetUnderlyingType(type) IsNot Nothing Then Return Nothing
                Return Activator.CreateInstance(type)
            End If
            If type.IsInstanceOfType(value) Then Return value
            Dim target As Type = If(Nullable.GetUnderlyingType(type), type)
            Try
                If TypeOf value Is String AndAlso DirectCast(value, String).Length = 0 AndAlso target IsNot GetType(String) Then
                    Return If(target Is type, Activator.CreateInstance(type), Nothing)
                End If
                If target.IsEnum Then Return [Enum].Parse(target, value.ToString())
                Return Convert.ChangeType(value, target)
            Catch ex As Exception
                Return TypeDescriptor.GetConverter(target).ConvertFrom(value)
            End Try
        End Function

        ''' <summary>Removes a row from the data source.</summary>
        Public Sub DeleteRow(rowHandle As Integer)
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return
            If TypeOf row Is DataRowView Then
                DirectCast(row, DataRowView).Delete()
            Else
                Dim src As IList = ListBindingHelper.GetList(GridControl.DataSource, String.Empty)
                src.Remove(row)
            End If
            Rebind(False)
        End Sub

        ''' <summary>Adds an empty row to the data source and starts editing it.</summary>
        Friend Sub AddNewRow()
            Dim src As IList = ListBindingHelper.GetList(GridControl.DataSource, String.Empty)
            Dim bl As IBindingList = TryCast(src, IBindingList)
            If bl Is Nothing OrElse Not bl.AllowNew Then Return
            Dim row As Object = bl.AddNew()
            If TypeOf row Is IEditableObject Then DirectCast(row, IEditableObject).EndEdit()
            If TypeOf src Is BindingSource Then DirectCast(src, BindingSource).EndEdit()
            Rebind(False)
            Dim h As Integer = _List.IndexOf(row)
            If h >= 0 Then
                FocusedRowHandle = h
                ShowEditor()
            End If
        End Sub

        Private _GroupCount As Integer

        ''' <summary>How many of the sort entries group the rows.</summary>
        Public Property GroupCount As Integer
            Get
                Return Math.Max(_GroupCount, Columns.Where(Function(c) c.GroupIndex >= 0).Count())
            End Get
            Set(value As Integer)
                _GroupCount = value
                For i As Integer = 0 To Math.Min(value, SortInfo.Count) - 1
                    SortInfo(i).Column.GroupIndex = i
                Next
            End Set
        End Property

        Public Sub Focus()
            If DataGrid IsNot Nothing Then DataGrid.Focus()
        End Sub

        Public Overridable Sub RefreshData()
            Rebind(False)
        End Sub

        ''' <summary>
        ''' The body is empty because there are no group rows to expand. In DevExpress this expands
        ''' every group row of a grouped view.
        ''' </summary>
        Public Sub ExpandAllGroups()
        End Sub

        ' ---------------- focus and selection ----------------

        Public Property FocusedRowHandle As Integer
            Get
                Return _FocusedRowHandle
            End Get
            Set(value As Integer)
                SetFocusedRow(value)
            End Set
        End Property

        Private Sub SetFocusedRow(value As Integer)
            If Not IsValidRowHandle(value) Then value = If(_List.Count > 0 AndAlso value <> XtraGrid.GridControl.InvalidRowHandle, 0, XtraGrid.GridControl.InvalidRowHandle)
            Dim prev As Integer = _FocusedRowHandle
            _FocusedRowHandle = value
            Dim g As GridDataView = DataGrid
            If g IsNot Nothing AndAlso _Attached Then
                _Syncing = True
                Try
                    If IsValidRowHandle(value) AndAlso value < g.Rows.Count Then
                        Dim col As DataGridViewColumn = If(g.CurrentCell IsNot Nothing AndAlso g.CurrentCell.Visible, g.Columns(g.CurrentCell.ColumnIndex), g.Columns.GetFirstColumn(DataGridViewElementStates.Visible))
                        If col IsNot Nothing Then
                            If Not AllowMultiSelect OrElse g.CurrentCell Is Nothing OrElse g.CurrentCell.RowIndex <> value Then
                                g.CurrentCell = g.Rows(value).Cells(col.Index)
                                If Not AllowMultiSelect Then g.Rows(value).Selected = True
                            End If
                        End If
                    End If
                Catch ex As InvalidOperationException
                Finally
                    _Syncing = False
                End Try
            End If
            If prev <> value Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(value))
        End Sub

        ''' <summary>Follows the DataGridView's current row.</summary>
        Friend Sub OnGridCurrentCellChanged()
            If _Syncing Then Return
            Dim g As GridDataView = DataGrid
            If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return
            Dim row As Integer = g.CurrentCell.RowIndex
            If row <> _FocusedRowHandle AndAlso IsValidRowHandle(row) Then
                Dim prev As Integer = _FocusedRowHandle
                _FocusedRowHandle = row
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(row))
            End If
        End Sub

        Friend Sub OnGridSelectionChanged()
            If _Syncing Then Return
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs())
        End Sub

        Friend Sub OnGridBindingComplete()
            If _Syncing Then Return
            SetFocusedRow(_FocusedRowHandle)
        End Sub

        Public Property FocusedColumn As XtraGrid.Columns.GridColumn
            Get
                Dim g As GridDataView = DataGrid
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return Nothing
                Return TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, XtraGrid.Columns.GridColumn)
            End Get
            Set(value As XtraGrid.Columns.GridColumn)
                Dim g As GridDataView = DataGrid
                If g Is Nothing OrElse value Is Nothing OrElse value.GridColumnCell Is Nothing OrElse Not value.GridColumnCell.Visible Then Return
                If IsValidRowHandle(_FocusedRowHandle) AndAlso _FocusedRowHandle < g.Rows.Count Then
                    _Syncing = True
                    Try
                        g.CurrentCell = g.Rows(_FocusedRowHandle).Cells(value.GridColumnCell.Index)
                    Finally
                        _Syncing = False
                    End Try
                End If
            End Set
        End Property

        ''' <summary>The selected rows in shown order; without multi-select, the focused row.</summary>
        Public Function GetSelectedRows() As Integer()
            Dim g As GridDataView = DataGrid
            If Not AllowMultiSelect OrElse g Is Nothing OrElse g.Rows.Count = 0 Then
                Return If(IsValidRowHandle(_FocusedRowHandle), New Integer() {_FocusedRowHandle}, New Integer() {})
            End If
            Dim rows As New SortedSet(Of Integer)
            For Each r As DataGridViewRow In g.SelectedRows
                If IsValidRowHandle(r.Index) Then rows.Add(r.Index)
            Next
            For Each c As DataGridViewCell In g.SelectedCells
                If IsValidRowHandle(c.RowIndex) Then rows.Add(c.RowIndex)
            Next
            Return rows.ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Sub SelectRow(rowHandle As Integer)
            Dim g As GridDataView = DataGrid
            If g IsNot Nothing AndAlso IsValidRowHandle(rowHandle) AndAlso rowHandle < g.Rows.Count Then g.Rows(rowHandle).Selected = True
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            Dim g As GridDataView = DataGrid
            If g IsNot Nothing AndAlso IsValidRowHandle(rowHandle) AndAlso rowHandle < g.Rows.Count Then g.Rows(rowHandle).Selected = False
        End Sub

        Public Sub SelectAll()
            If DataGrid IsNot Nothing AndAlso AllowMultiSelect Then DataGrid.SelectAll()
        End Sub

        Public Sub ClearSelection()
            If DataGrid IsNot Nothing Then DataGrid.ClearSelection()
        End Sub

        ''' <summary>
        ''' The invalidate argument is ignored here. In DevExpress, True also repaints the row.
        ''' </summary>
        Public Sub MakeRowVisible(rowHandle As Integer, invalidate As Boolean)
            Dim g As GridDataView = DataGrid
            If g Is Nothing OrElse Not IsValidRowHandle(rowHandle) OrElse rowHandle >= g.Rows.Count Then Return
            Try
                If Not g.Rows(rowHandle).Displayed Then g.FirstDisplayedScrollingRowIndex = rowHandle
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Public Sub MakeRowVisible(rowHandle As Integer)
            MakeRowVisible(rowHandle, False)
        End Sub

        ' ---------------- editors ----------------

        ''' <summary>The editor a field gets by its type when the column names none.</summary>
        Friend Function DefaultEditorFor(c As XtraGrid.Columns.GridColumn) As XtraEditors.Repository.RepositoryItem
            Dim pd As PropertyDescriptor = Descriptor(c)
            Dim t As Type = If(pd Is Nothing, GetType(String), If(Nullable.GetUnderlyingType(pd.PropertyType), pd.PropertyType))
            If t Is GetType(Boolean) Then Return New XtraEditors.Repository.RepositoryItemCheckEdit()
            If GetType(Image).IsAssignableFrom(t) Then Return New XtraEditors.Repository.RepositoryItemPictureEdit()
            If t Is GetType(DateTime) Then Return New XtraEditors.Repository.RepositoryItemDateEdit()
            Dim item As New XtraEditors.Repository.RepositoryItemTextEdit()
            item.DisplayFormat.FormatType = c.DisplayFormat.FormatType
            item.DisplayFormat.FormatString = c.DisplayFormat.FormatString
            Return item
        End Function

        ''' <summary>The editor that shows a cell, as CustomRowCellEdit decides (asked once per cell and binding).</summary>
        Friend Function CellEditor(rowHandle As Integer, column As XtraGrid.Columns.GridColumn) As XtraEditors.Repository.RepositoryItem
            Dim key As Long = CLng(rowHandle) * 100000L + Columns.IndexOf(column)
            Dim item As XtraEditors.Repository.RepositoryItem = Nothing
            If _CellEdits.TryGetValue(key, item) Then Return item
            item = column.RealColumnEdit
            If IsValidRowHandle(rowHandle) Then item = OnCustomRowCellEdit(rowHandle, column, item, False)
            _CellEdits(key) = item
            Return item
        End Function

        Friend Overridable Function OnCustomRowCellEdit(rowHandle As Integer, column As XtraGrid.Columns.GridColumn, item As XtraEditors.Repository.RepositoryItem, forEditing As Boolean) As XtraEditors.Repository.RepositoryItem
            Return item
        End Function

        Friend Overridable Function ColumnEditable(c As XtraGrid.Columns.GridColumn) As Boolean
            If c Is Nothing OrElse Not CanEdit Then Return False
            If Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly OrElse Not c.OptionsColumn.AllowFocus Then Return False
            Dim pd As PropertyDescriptor = Descriptor(c)
            Return pd IsNot Nothing AndAlso Not pd.IsReadOnly
        End Function

        Public ReadOnly Property ActiveEditor As Control
            Get
                Return _Editor
            End Get
        End Property

        ''' <summary>Opens the editor of the focused cell over the grid.</summary>
        Public Sub ShowEditor()
            Dim g As GridDataView = DataGrid
            If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return
            OpenEditor(g.CurrentCell.RowIndex, g.CurrentCell.ColumnIndex, Nothing)
        End Sub

        Friend Sub OpenEditor(rowIndex As Integer, colIndex As Integer, firstChar As String)
            Dim g As GridDataView = DataGrid
            If g Is Nothing OrElse Not IsValidRowHandle(rowIndex) OrElse colIndex < 0 Then Return
            Dim column As XtraGrid.Columns.GridColumn = TryCast(g.Columns(colIndex).Tag, XtraGrid.Columns.GridColumn)
            If Not ColumnEditable(column) Then Return
            ' An editor still open keeps its value before the next one opens.
            PostEditor()
            CloseEditor()
            Dim item As XtraEditors.Repository.RepositoryItem = OnCustomRowCellEdit(rowIndex, column, CellEditor(rowIndex, column), True)
            If item Is Nothing OrElse item.ReadOnly OrElse item.CellKind = XtraEditors.Repository.CellKind.Picture Then Return
            ' One editor per kind of editor, kept (hidden) between uses.
            Dim editor As Control = Nothing
            If Not _Editors.TryGetValue(item, editor) OrElse editor.IsDisposed Then
                editor = item.CreateEditor()
                If Not TypeOf editor Is XtraEditors.IValueEditor Then Return
                editor.Visible = False
                AddHandler editor.Validated, AddressOf Editor_Validated
                _Editors(item) = editor
                g.Controls.Add(editor)
            ElseIf TypeOf editor Is XtraEditors.ComboBoxEdit Then
                DirectCast(editor, XtraEditors.ComboBoxEdit).LoadItems()
            End If
            DirectCast(editor, XtraEditors.IValueEditor).EditValue = GetRowCellValue(rowIndex, column)
            _Editor = editor
            _EditorCell = New Point(colIndex, rowIndex)
            _EditorCancelled = False
            editor.CausesValidation = True
            editor.Bounds = g.GetCellDisplayRectangle(colIndex, rowIndex, False)
            If TypeOf editor Is CheckBox Then editor.BackColor = g.DefaultCellStyle.BackColor
            editor.Visible = True
            editor.BringToFront()
            editor.Focus()
            If firstChar IsNot Nothing AndAlso TypeOf editor Is TextBox Then
                Dim tb As TextBox = DirectCast(editor, TextBox)
                tb.Text = firstChar
                tb.SelectionStart = tb.Text.Length
            ElseIf TypeOf editor Is TextBox Then
                DirectCast(editor, TextBox).SelectAll()
            End If
        End Sub

        ''' <summary>
        ''' Enter or Tab leaves the editor (its value is stored once it validates; Enter moves to the
        ''' next column where the options say so), Escape drops the change. Other keys stay with the editor.
        ''' </summary>
        Friend Function OnEditorKey(keyData As Keys) As Boolean
            Dim editor As Control = _Editor
            If editor Is Nothing OrElse Not editor.ContainsFocus Then Return False
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab
                    If TypeOf editor Is TextBox AndAlso DirectCast(editor, TextBox).Multiline AndAlso (keyData And Keys.KeyCode) = Keys.Enter Then Return False
                    Dim cell As Point = _EditorCell
                    ' Validated (which stores the value) at once; the editor stays open when a handler cancels.
                    If Not DirectCast(editor, XtraEditors.IValueEditor).ValidateValue() Then Return True
                    editor.CausesValidation = False
                    DataGrid.Focus()
                    If _Editor Is Nothing AndAlso (EnterMovesNextColumn OrElse (keyData And Keys.KeyCode) = Keys.Tab) Then
                        Dim g As GridDataView = DataGrid
                        Dim nextColumn As DataGridViewColumn = g.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible AndAlso c.DisplayIndex > g.Columns(cell.X).DisplayIndex).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault()
                        If nextColumn IsNot Nothing AndAlso cell.Y < g.Rows.Count Then g.CurrentCell = g.Rows(cell.Y).Cells(nextColumn.Index)
                    End If
                    Return True
                Case Keys.Escape
                    _EditorCancelled = True
                    editor.CausesValidation = False
                    DataGrid.Focus()
                    CloseEditor()
                    Return True
            End Select
            Return False
        End Function

        Friend Overridable ReadOnly Property EnterMovesNextColumn As Boolean
            Get
                Return False
            End Get
        End Property

        Private Sub Editor_Validated(sender As Object, e As EventArgs)
            If sender IsNot _Editor Then Return
            PostEditor()
            CloseEditor()
        End Sub

        ''' <summary>Stores the open editor's value in its cell.</summary>
        Friend Function PostEditor() As Boolean
            If _Editor Is Nothing OrElse _EditorCancelled Then Return False
            Dim ve As XtraEditors.IValueEditor = DirectCast(_Editor, XtraEditors.IValueEditor)
            Dim column As XtraGrid.Columns.GridColumn = TryCast(DataGrid.Columns(_EditorCell.X).Tag, XtraGrid.Columns.GridColumn)
            Dim rowHandle As Integer = _EditorCell.Y
            Dim oldValue As Object = GetRowCellValue(rowHandle, column)
            Dim newValue As Object = ve.EditValue
            If Object.Equals(oldValue, newValue) OrElse (oldValue IsNot Nothing AndAlso newValue IsNot Nothing AndAlso oldValue.ToString() = newValue.ToString()) Then Return True
            SetRowCellValue(rowHandle, column, newValue)
            RaiseEvent RowUpdated(Me, New RowObjectEventArgs(rowHandle, GetRow(rowHandle)))
            Return True
        End Function

        Friend Sub CloseEditor()
            Dim editor As Control = _Editor
            If editor Is Nothing Then Return
            _Editor = Nothing
            editor.Visible = False
        End Sub

        ''' <summary>Whether a cell shows a check box (its column's or its own editor is one).</summary>
        Friend Function IsCheckCell(rowIndex As Integer, colIndex As Integer) As Boolean
            Dim g As GridDataView = DataGrid
            If g Is Nothing OrElse Not IsValidRowHandle(rowIndex) OrElse colIndex < 0 Then Return False
            Dim column As XtraGrid.Columns.GridColumn = TryCast(g.Columns(colIndex).Tag, XtraGrid.Columns.GridColumn)
            Return column IsNot Nothing AndAlso TypeOf CellEditor(rowIndex, column) Is XtraEditors.Repository.RepositoryItemCheckEdit
        End Function

        ''' <summary>A click on a check cell flips it at once, as the check box's settings store it.</summary>
        Friend Function ToggleCheckCell(rowIndex As Integer, colIndex As Integer) As Boolean
            Dim g As GridDataView = DataGrid
            If g Is Nothing OrElse Not IsValidRowHandle(rowIndex) OrElse colIndex < 0 Then Return False
            Dim column As XtraGrid.Columns.GridColumn = TryCast(g.Columns(colIndex).Tag, XtraGrid.Columns.GridColumn)
            If Not ColumnEditable(column) Then Return False
            Dim check As XtraEditors.Repository.RepositoryItemCheckEdit = TryCast(OnCustomRowCellEdit(rowIndex, column, CellEditor(rowIndex, column), True), XtraEditors.Repository.RepositoryItemCheckEdit)
            If check Is Nothing OrElse check.ReadOnly Then Return False
            Dim nowChecked As Boolean = check.IsChecked(GetRowCellValue(rowIndex, column))
            Dim newValue As Object = check.ValueByCheckState(Me, If(nowChecked, CheckState.Unchecked, CheckState.Checked))
            SetRowCellValue(rowIndex, column, newValue)
            RaiseEvent RowUpdated(Me, New RowObjectEventArgs(rowIndex, GetRow(rowIndex)))
            Return True
        End Function

        Private Shared ReadOnly NoImage As New Bitmap(1, 1)

        ''' <summary>Turns a cell's value into what the DataGridView shows and applies the row and cell styles.</summary>
        Friend Overridable Sub FormatCell(e As DataGridViewCellFormattingEventArgs)
            Dim g As GridDataView = DataGrid
            If g Is Nothing OrElse e.ColumnIndex < 0 OrElse Not IsValidRowHandle(e.RowIndex) Then Return
            Dim column As XtraGrid.Columns.GridColumn = TryCast(g.Columns(e.ColumnIndex).Tag, XtraGrid.Columns.GridColumn)
            If column Is Nothing Then Return
            Dim item As XtraEditors.Repository.RepositoryItem = CellEditor(e.RowIndex, column)
            Dim value As Object = If(g.Columns(e.ColumnIndex).DataPropertyName.Length = 0, GetRowCellValue(e.RowIndex, column), e.Value)
            Select Case g.Columns(e.ColumnIndex).CellType
                Case GetType(DataGridViewCheckBoxCell)
                    Dim check As XtraEditors.Repository.RepositoryItemCheckEdit = TryCast(item, XtraEditors.Repository.RepositoryItemCheckEdit)
                    e.Value = If(check Is Nothing, New XtraEditors.Repository.RepositoryItemCheckEdit().IsChecked(value), check.IsChecked(value))
                    e.FormattingApplied = True
                Case GetType(DataGridViewImageCell)
                    ' An empty image shows nothing: Mono paints its red cross for Nothing whatever the NullValue.
                    If Not TypeOf value Is Image Then e.Value = NoImage : e.FormattingApplied = True
                Case Else
                    If item.CellKind = XtraEditors.Repository.CellKind.Text Then
                        Dim text As String = item.GetDisplayText(value)
                        If item.DisplayFormat.FormatType = Utils.FormatType.None AndAlso column.DisplayFormat.FormatType <> Utils.FormatType.None Then text = column.DisplayFormat.GetDisplayText(value)
                        e.Value = text
                        e.FormattingApplied = True
                    ElseIf TypeOf item Is XtraEditors.Repository.RepositoryItemCheckEdit Then
                        e.Value = If(DirectCast(item, XtraEditors.Repository.RepositoryItemCheckEdit).IsChecked(value), "☑", "☐")
                        e.FormattingApplied = True
                    Else
                        e.Value = If(value Is Nothing, String.Empty, value.ToString())
                        e.FormattingApplied = True
                    End If
            End Select
            StyleCell(e.RowIndex, column, value, e.CellStyle)
        End Sub

        Friend Overridable Sub StyleCell(rowHandle As Integer, column As XtraGrid.Columns.GridColumn, value As Object, style As DataGridViewCellStyle)
        End Sub

        ''' <summary>Where a point of the grid falls: on which row and column.</summary>
        Friend Function HitTest(pt As Point, info As XtraGrid.Views.Grid.ViewInfo.GridHitInfo) As XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            info.HitPoint = pt
            Dim g As GridDataView = DataGrid
            If g Is Nothing Then Return info
            Dim h As DataGridView.HitTestInfo = g.HitTest(pt.X, pt.Y)
            If h.ColumnIndex >= 0 Then info.Column = TryCast(g.Columns(h.ColumnIndex).Tag, XtraGrid.Columns.GridColumn)
            Select Case h.Type
                Case DataGridViewHitTestType.Cell
                    If IsValidRowHandle(h.RowIndex) Then
                        info.RowHandle = h.RowIndex
                        info.InRow = True
                        info.InRowCell = True
                    End If
                Case DataGridViewHitTestType.RowHeader
                    If IsValidRowHandle(h.RowIndex) Then
                        info.RowHandle = h.RowIndex
                        info.InRow = True
                    End If
            End Select
            Return info
        End Function

        ''' <summary>Header clicks sort by the column, when the options allow.</summary>
        Friend Sub OnHeaderClick(colIndex As Integer, addToSort As Boolean)
            If Not CanSortByHeader Then Return
            Dim column As XtraGrid.Columns.GridColumn = TryCast(DataGrid.Columns(colIndex).Tag, XtraGrid.Columns.GridColumn)
            If column Is Nothing OrElse column.OptionsColumn.AllowSort = Utils.DefaultBoolean.False OrElse Descriptor(column) Is Nothing Then Return
            Dim order As Data.ColumnSortOrder = If(column.SortOrder = Data.ColumnSortOrder.Ascending, Data.ColumnSortOrder.Descending, Data.ColumnSortOrder.Ascending)
            If Not addToSort Then
                For Each c As XtraGrid.Columns.GridColumn In Columns
                    If c IsNot column Then c.SortIndex = 0 : c.SortOrderSilently(Data.ColumnSortOrder.None)
                Next
            End If
            column.SortIndex = Columns.Where(Function(c) c.SortOrder <> Data.ColumnSortOrder.None AndAlso c IsNot column).Count()
            column.SortOrder = order
        End Sub

        ' ---------------- layout, export, customization ----------------

        ''' <summary>Keeps the columns' order, visibility, width and sort under a key of the current user's registry.</summary>
        Public Sub SaveLayoutToRegistry(path As String)
            Try
                Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryPath(path))
                    For Each c As XtraGrid.Columns.GridColumn In Columns
                        Dim name As String = If(String.IsNullOrEmpty(c.Name), c.FieldName, c.Name)
                        ' Each column becomes one registry value named after it, holding
                        ' VisibleIndex;Width;SortOrder;SortIndex. DevExpress writes the whole view
                        ' layout in its own format, which this code neither writes nor reads.
                        key.SetValue(name, String.Join(";", c.VisibleIndex, c.Width, CInt(c.SortOrder), c.SortIndex))
                    Next
                End Using
            Catch ex As Exception When TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is IO.IOException OrElse TypeOf ex Is Security.SecurityException
            End Try
        End Sub

        Public Sub RestoreLayoutFromRegistry(path As String)
            Try
                Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryPath(path))
                    If key Is Nothing Then Return
                    For Each c As XtraGrid.Columns.GridColumn In Columns
                        Dim name As String = If(String.IsNullOrEmpty(c.Name), c.FieldName, c.Name)
                        Dim parts() As String = CStr(key.GetValue(name, String.Empty)).Split(";"c)
                        If parts.Length < 4 Then Continue For
                        c.SortIndex = CInt(parts(3))
                        c.Width = CInt(parts(1))
                        c.SortOrderSilently(CType(CInt(parts(2)), Data.ColumnSortOrder))
                        c.SetPlace(CInt(parts(0)))
                    Next
                    Columns.Renumber()
                End Using
                If IsAttached Then Rebind(False)
            Catch ex As Exception When TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is IO.IOException OrElse TypeOf ex Is Security.SecurityException OrElse TypeOf ex Is FormatException
            End Try
        End Sub

        Private Shared Function RegistryPath(path As String) As String
            Dim p As String = path.Trim("\"c)
            If p.StartsWith("HKEY_CURRENT_USER\", StringComparison.OrdinalIgnoreCase) Then p = p.Substring(18)
            Return p
        End Function

        ''' <summary>Writes the shown columns and rows as an Excel spreadsheet (XML), with the texts the grid shows.</summary>
        Public Sub ExportToXls(filePath As String)
            ' The file is always SpreadsheetML text, whatever its extension. DevExpress's
            ' ExportToXls writes a binary Excel workbook.
            Dim shown = Columns.Where(Function(c) ColumnShown(c)).OrderBy(Function(c) c.VisibleIndex).ToList()
            Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim table As New XElement(ss + "Table")
            Dim header As New XElement(ss + "Row")
            For Each c As XtraGrid.Columns.GridColumn In shown
                header.Add(New XElement(ss + "Cell", New XElement(ss + "Data", New XAttribute(ss + "Type", "String"), c.GetCaption())))
            Next
            table.Add(header)
            For h As Integer = 0 To _List.Count - 1
                Dim row As New XElement(ss + "Row")
                For Each c As XtraGrid.Columns.GridColumn In shown
                    Dim value As Object = GetRowCellValue(h, c)
                    Dim isNumber As Boolean = value IsNot Nothing AndAlso (TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Single OrElse TypeOf value Is Double OrElse TypeOf value Is Decimal OrElse TypeOf value Is Short)
                    Dim text As String = If(isNumber, Convert.ToString(value, Globalization.CultureInfo.InvariantCulture), GetRowCellDisplayText(h, c))
                    row.Add(New XElement(ss + "Cell", New XElement(ss + "Data", New XAttribute(ss + "Type", If(isNumber, "Number", "String")), text)))
                Next
                table.Add(row)
            Next
            Dim doc As New XDocument(New XDeclaration("1.0", "utf-8", Nothing),
                                     New XProcessingInstruction("mso-application", "progid=""Excel.Sheet"""),
                                     New XElement(ss + "Workbook", New XAttribute(XNamespace.Xmlns + "ss", ss.NamespaceName),
                                                  New XElement(ss + "Worksheet", New XAttribute(ss + "Name", If(String.IsNullOrEmpty(Name), "Sheet1", Name)), table)))
            doc.Save(filePath)
        End Sub

        ''' <summary>Lets the user choose which columns are shown.</summary>
        Public Sub ShowCustomization()
            ' A modal list of check boxes is shown, and it is applied only on OK. DevExpress
            ' instead opens its non-modal Customization Form, from which hidden columns are
            ' dragged back onto the header.
            Using dlg As New Form() With {.Text = "Columns", .FormBorderStyle = FormBorderStyle.SizableToolWindow, .StartPosition = FormStartPosition.CenterParent, .Size = New Size(260, 360), .ShowInTaskbar = False}
                Dim list As New CheckedListBox() With {.Dock = DockStyle.Fill, .CheckOnClick = True}
                Dim choices = Columns.Where(Function(c) c.OptionsColumn.ShowInCustomizationForm).ToList()
                For Each c As XtraGrid.Columns.GridColumn In choices
                    list.Items.Add(c.GetCaption(), c.Visible)
                Next
                Dim ok As New Button() With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                dlg.Controls.Add(list)
                dlg.Controls.Add(ok)
                dlg.AcceptButton = ok
                If dlg.ShowDialog(If(GridControl Is Nothing, Nothing, GridControl.FindForm())) = DialogResult.OK Then
                    For i As Integer = 0 To choices.Count - 1
                        choices(i).Visible = list.GetItemChecked(i)
                    Next
                End If
            End Using
        End Sub

    End Class

    ''' <summary>The DataGridView a grid shows its main view in; it hands its input to the view.</summary>
    Friend Class GridDataView
        Inherits DataGridView

        Friend View As ColumnView

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            EditMode = DataGridViewEditMode.EditProgrammatically
            RowHeadersWidth = 24
            BackgroundColor = SystemColors.Window
            BorderStyle = BorderStyle.None
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        End Sub

        Private ReadOnly Property Owner As GridControl
            Get
                Return TryCast(Parent, GridControl)
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim dx As New Utils.DXMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            If View IsNot Nothing Then View.OnMouseDown(dx)
            If Owner IsNot Nothing Then Owner.RaiseMouseDown(e)
            ' A right click leaves the selection to the view's own MouseDown handlers, as the grid does.
            If dx.Handled OrElse e.Button = MouseButtons.Right Then Return
            MyBase.OnMouseDown(e)
            If View IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso e.Clicks = 1 Then
                Dim h As HitTestInfo = HitTest(e.X, e.Y)
                If h.Type = DataGridViewHitTestType.Cell AndAlso View.IsCheckCell(h.RowIndex, h.ColumnIndex) Then
                    View.ToggleCheckCell(h.RowIndex, h.ColumnIndex)
                End If
            End If
        End Sub

        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If View Is Nothing OrElse e.Button <> MouseButtons.Left OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If View.IsCheckCell(e.RowIndex, e.ColumnIndex) Then Return
            If CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = e.RowIndex AndAlso CurrentCell.ColumnIndex = e.ColumnIndex AndAlso _ClickedCurrent Then
                View.OpenEditor(e.RowIndex, e.ColumnIndex, Nothing)
            End If
        End Sub

        Private _ClickedCurrent As Boolean

        Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
            _ClickedCurrent = CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = e.RowIndex AndAlso CurrentCell.ColumnIndex = e.ColumnIndex
            MyBase.OnCellMouseDown(e)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If View IsNot Nothing AndAlso e.Button = MouseButtons.Left Then View.OnHeaderClick(e.ColumnIndex, (ModifierKeys And Keys.Shift) = Keys.Shift)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If View IsNot Nothing Then View.OnClick(e)
            If Owner IsNot Nothing Then Owner.RaiseClick(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If View IsNot Nothing Then View.OnDoubleClick(e)
            If Owner IsNot Nothing Then Owner.RaiseDoubleClick(e)
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If View IsNot Nothing AndAlso View.ActiveEditor IsNot Nothing AndAlso View.ActiveEditor.ContainsFocus Then Return View.OnEditorKey(keyData)
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If View IsNot Nothing Then View.OnKeyDown(e)
            If Owner IsNot Nothing AndAlso Not e.Handled Then Owner.RaiseKeyDown(e)
            If e.Handled Then Return
            If View IsNot Nothing AndAlso e.KeyCode = Keys.F2 AndAlso CurrentCell IsNot Nothing Then
                View.OpenEditor(CurrentCell.RowIndex, CurrentCell.ColumnIndex, Nothing)
                e.Handled = True
                Return
            End If
            If View IsNot Nothing AndAlso e.KeyCode = Keys.Space AndAlso CurrentCell IsNot Nothing AndAlso View.IsCheckCell(CurrentCell.RowIndex, CurrentCell.ColumnIndex) Then
                View.ToggleCheckCell(CurrentCell.RowIndex, CurrentCell.ColumnIndex)
                e.Handled = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If View IsNot Nothing Then View.OnKeyPress(e)
            If e.Handled Then Return
            MyBase.OnKeyPress(e)
            If View IsNot Nothing AndAlso Not Char.IsControl(e.KeyChar) AndAlso CurrentCell IsNot Nothing AndAlso Not View.IsCheckCell(CurrentCell.RowIndex, CurrentCell.ColumnIndex) Then
                View.OpenEditor(CurrentCell.RowIndex, CurrentCell.ColumnIndex, e.KeyChar.ToString())
            End If
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If View IsNot Nothing Then View.OnGridCurrentCellChanged()
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If View IsNot Nothing Then View.OnGridSelectionChanged()
        End Sub

        Protected Overrides Sub OnDataBindingComplete(e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            If View IsNot Nothing Then View.OnGridBindingComplete()
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If View IsNot Nothing Then View.FormatCell(e)
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Protected Overrides Sub OnScroll(e As ScrollEventArgs)
            If View IsNot Nothing Then View.CloseEditor()
            MyBase.OnScroll(e)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
    End Enum

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Class GridOptionsView
        ''' <summary>
        ''' ShowGroupPanel and ShowFilterPanelMode are stored only. No group panel or filter panel
        ''' is drawn here, while DevExpress shows the group panel by default.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode = Base.ShowFilterPanelMode.Default
        Public Property ShowViewCaption As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowAddRows As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        ''' <summary>
        ''' AllowDeleteRows and AutoExpandAllGroups are stored only; nothing in this file reads
        ''' them.
        ''' </summary>
        Public Property AllowDeleteRows As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property AutoExpandAllGroups As Boolean
    End Class

    Public Class GridOptionsCustomization
        ''' <summary>
        ''' AllowFilter, AllowGroup and AllowQuickHideColumns are stored only. The headers here
        ''' offer no filter buttons, no dragging to group and no dragging to hide.
        ''' </summary>
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
    End Class

    ''' <summary>
    ''' These are stored only, since nothing here opens a filter editor or a most-recently-used
    ''' filter list.
    ''' </summary>
    Public Class GridOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property AllowMRUFilterList As Boolean = True
        Public Property AllowColumnMRUFilterList As Boolean = True
    End Class

    ''' <summary>
    ''' These are stored only, since no column, group panel or footer menu is shown here.
    ''' </summary>
    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property ShowGroupSortSummaryItems As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode = GridMultiSelectMode.RowSelect
        ''' <summary>
        ''' EnableAppearanceFocusedCell and the check-box selector settings are stored only. No
        ''' selector column is added, and the focused cell looks as the DataGridView draws it.
        ''' </summary>
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property ShowCheckBoxSelectorInColumnHeader As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property CheckBoxSelectorColumnWidth As Integer
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property Row As New Utils.AppearanceObject()
    End Class

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As XtraGrid.Columns.GridColumn, repositoryItem As XtraEditors.Repository.RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = repositoryItem
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As XtraGrid.Columns.GridColumn
        Public Property RepositoryItem As XtraEditors.Repository.RepositoryItem
    End Class

    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    Public Class RowStyleEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, appearance As Utils.AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As Utils.AppearanceObject
    End Class

    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    ''' <summary>The table view: rows and columns with editing, multi-select, a caption and a summary footer.</summary>
    Public Class GridView
        Inherits Base.ColumnView

        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior()
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter()
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation()
        Public ReadOnly Property Appearance As New GridViewAppearances()
        ''' <summary>
        ''' This is stored only; the focus rectangle is whatever the DataGridView draws.
        ''' </summary>
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus

        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event CustomRowCellEditForEditing As CustomRowCellEditEventHandler
        Public Event RowStyle As RowStyleEventHandler

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            Me.GridControl = grid
        End Sub

        Friend Overrides Sub OnEndInit()
            Columns.Renumber()
            If IsActive Then Attach()
        End Sub

        Friend Overrides ReadOnly Property AllowMultiSelect As Boolean
            Get
                Return OptionsSelection.MultiSelect
            End Get
        End Property

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Friend Overrides ReadOnly Property CanSortByHeader As Boolean
            Get
                Return OptionsCustomization.AllowSort
            End Get
        End Property

        Friend Overrides ReadOnly Property EnterMovesNextColumn As Boolean
            Get
                Return OptionsNavigation.EnterMoveNextColumn
            End Get
        End Property

        Friend Overrides Sub ConfigureGrid(g As Base.GridDataView)
            MyBase.ConfigureGrid(g)
            g.SelectionMode = If(OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            g.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
            g.AllowUserToResizeColumns = OptionsCustomization.AllowColumnResizing
            g.DefaultCellStyle = New DataGridViewCellStyle(g.DefaultCellStyle)
            Appearance.Row.ApplyTo(g.DefaultCellStyle)
        End Sub

        Friend Overrides Sub UpdateDecorations()
            Dim grid As GridControl = Me.GridControl
            If grid Is Nothing Then Return
            grid.CaptionLabel.Visible = OptionsView.ShowViewCaption
            grid.CaptionLabel.Text = ViewCaption
            Dim src As IBindingList = TryCast(ListBindingHelper.GetList(grid.DataSource, String.Empty), IBindingList)
            grid.NewRowLink.Visible = OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso CanEdit AndAlso
                OptionsBehavior.AllowAddRows <> Utils.DefaultBoolean.False AndAlso src IsNot Nothing AndAlso src.AllowNew
            grid.FooterLabel.Visible = OptionsView.ShowFooter
            ' Every visible column's summaries go into one label line as "Caption: value" parts
            ' separated by four spaces. DevExpress's footer shows each summary under its own
            ' column.
            If OptionsView.ShowFooter Then
                Dim parts As New List(Of String)
                For Each c As XtraGrid.Columns.GridColumn In Columns
                    If Not c.Visible Then Continue For
                    For Each s As GridSummaryItem In c.Summary
                        Dim values As New List(Of Object)
                        Dim field As XtraGrid.Columns.GridColumn = If(String.IsNullOrEmpty(s.FieldName), c, If(Columns.ColumnByFieldName(s.FieldName), c))
                        For h As Integer = 0 To DataRowCount - 1
                            values.Add(GetRowCellValue(h, field))
                        Next
                        Dim text As String = s.Calculate(values)
                        If text IsNot Nothing Then parts.Add(c.GetCaption() & ": " & text)
                    Next
                Next
                grid.FooterLabel.Text = String.Join("    ", parts)
            End If
        End Sub

        Friend Overrides Function OnCustomRowCellEdit(rowHandle As Integer, column As XtraGrid.Columns.GridColumn, item As XtraEditors.Repository.RepositoryItem, forEditing As Boolean) As XtraEditors.Repository.RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, column, item)
            If forEditing Then
                RaiseEvent CustomRowCellEditForEditing(Me, e)
            Else
                RaiseEvent CustomRowCellEdit(Me, e)
            End If
            Return If(e.RepositoryItem, item)
        End Function

        Friend Overrides Sub StyleCell(rowHandle As Integer, column As XtraGrid.Columns.GridColumn, value As Object, style As DataGridViewCellStyle)
            Dim rowAppearance As New Utils.AppearanceObject()
            ' This is raised each time a cell is formatted, so once per cell, with a fresh
            ' appearance and no column passed. DevExpress raises RowStyle for a row as a whole.
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(rowHandle, rowAppearance))
            rowAppearance.ApplyTo(style)
        End Sub

        Public Function CalcHitInfo(pt As Point) As ViewInfo.GridHitInfo
            Return HitTest(pt, New ViewInfo.GridHitInfo())
        End Function

        Public Function CalcHitInfo(x As Integer, y As Integer) As ViewInfo.GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    ''' <summary>What lies under a point of a grid view.</summary>
    Public Class GridHitInfo
        ''' <summary>
        ''' Only the point, row, cell and column are filled in here, so a point on a column header
        ''' gives its Column with InRow False. DevExpress's GridHitInfo also tells headers, group
        ''' rows, the footer and other areas apart.
        ''' </summary>
        Public Property HitPoint As Point
        Public Property RowHandle As Integer = XtraGrid.GridControl.InvalidRowHandle
        Public Property Column As XtraGrid.Columns.GridColumn
        Public Property InRow As Boolean
        Public Property InRowCell As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Layout

    ''' <summary>The card view: the same rows, one card each; its fields show or hide their columns.</summary>
    Public Class LayoutView
        Inherits Base.ColumnView

        ''' <summary>
        ''' This is stored only; the rows are never laid out by a template card here.
        ''' </summary>
        Public Property TemplateCard As LayoutViewCard
        Public ReadOnly Property OptionsBehavior As New Grid.GridOptionsBehavior()
        Public ReadOnly Property OptionsSelection As New Grid.GridOptionsSelection()

        Public Sub New()
        End Sub

        Friend Overrides Sub OnEndInit()
            Columns.Renumber()
            If IsActive Then Attach()
        End Sub

        Friend Overrides ReadOnly Property AllowMultiSelect As Boolean
            Get
                Return OptionsSelection.MultiSelect
            End Get
        End Property

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            End Get
        End Property

        Friend Overrides Function ColumnShown(c As XtraGrid.Columns.GridColumn) As Boolean
            Dim lc As XtraGrid.Columns.LayoutViewColumn = TryCast(c, XtraGrid.Columns.LayoutViewColumn)
            If lc IsNot Nothing AndAlso lc.LayoutViewField IsNot Nothing Then Return lc.LayoutViewField.Visibility <> XtraLayout.Utils.LayoutVisibility.Never AndAlso c.Visible
            Return c.Visible
        End Function

        ''' <summary>
        ''' The rows stay table rows here, with wrapping, auto-height cells and no row headers.
        ''' DevExpress's LayoutView draws each record as a separate card.
        ''' </summary>
        Friend Overrides Sub ConfigureGrid(g As Base.GridDataView)
            MyBase.ConfigureGrid(g)
            g.RowHeadersVisible = False
            g.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            g.DefaultCellStyle = New DataGridViewCellStyle(g.DefaultCellStyle) With {.WrapMode = DataGridViewTriState.True}
        End Sub
    End Class

    ''' <summary>The card layout: the fields it arranges.</summary>
    Public Class LayoutViewCard
        Public Property Name As String = String.Empty
        Public Property Text As String = String.Empty
        Public ReadOnly Property Items As New List(Of Object)
    End Class

    ''' <summary>The place of one column on the card; Visibility Never hides it.</summary>
    Public Class LayoutViewField
        Inherits XtraLayout.BaseLayoutItem

        Friend Column As XtraGrid.Columns.LayoutViewColumn

        Public Overrides Property Visibility As XtraLayout.Utils.LayoutVisibility
            Get
                Return MyBase.Visibility
            End Get
            Set(value As XtraLayout.Utils.LayoutVisibility)
                MyBase.Visibility = value
                If Column IsNot Nothing AndAlso Column.View IsNot Nothing Then Column.View.ArrangeColumns()
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Menu

    ''' <summary>A pop-up menu for a grid view, shown at a point of the grid.</summary>
    Public Class ViewMenu
        Inherits Utils.Menu.DXPopupMenu

        Private ReadOnly _View As Views.Base.BaseView

        Public Sub New(view As Views.Base.BaseView)
            _View = view
        End Sub

        Public ReadOnly Property View As Views.Base.BaseView
            Get
                Return _View
            End Get
        End Property

        Public Sub Show(pt As Point)
            Dim cv As Views.Base.ColumnView = TryCast(_View, Views.Base.ColumnView)
            Dim host As Control = If(cv IsNot Nothing AndAlso cv.DataGrid IsNot Nothing, CType(cv.DataGrid, Control), _View.GridControl)
            If host IsNot Nothing Then ShowPopup(host, pt)
        End Sub
    End Class

End Namespace
