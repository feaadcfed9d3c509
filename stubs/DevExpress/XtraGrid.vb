' Stands in for DevExpress XtraGrid: GridControl, its columns and summaries, shown through a WinForms DataGridView.
Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' The grid: holds the data source and the views; the main view shows the rows in a
    ''' DataGridView docked inside, with an optional caption above and a summary footer below.
    ''' </summary>
    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1

        Friend ReadOnly Grid As New Views.Base.GridDataView()
        Friend ReadOnly CaptionLabel As New Label() With {.Dock = DockStyle.Top, .Visible = False, .TextAlign = ContentAlignment.MiddleCenter, .Height = 22}
        Friend ReadOnly NewRowLink As New LinkLabel() With {.Dock = DockStyle.Top, .Visible = False, .Height = 20, .TextAlign = ContentAlignment.MiddleLeft}
        Friend ReadOnly FooterLabel As New Label() With {.Dock = DockStyle.Bottom, .Visible = False, .Height = 20, .TextAlign = ContentAlignment.MiddleRight}
        Private _MainView As Views.Base.BaseView
        Private _DataSource As Object
        Private _InitCount As Integer

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection(Me)
        Public ReadOnly Property RepositoryItems As New XtraEditors.Repository.RepositoryItemCollection()
        Public ReadOnly Property LevelTree As New GridLevelNode()
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator()
        ''' <summary>
        ''' Setting this flag only stores it, and no navigator appears below the rows in this stub;
        ''' in DevExpress, setting it to True shows the embedded navigator at the grid's bottom.
        ''' </summary>
        Public Property UseEmbeddedNavigator As Boolean
        Public Property MenuManager As Object

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Controls.Add(Grid)
            Controls.Add(NewRowLink)
            Controls.Add(CaptionLabel)
            Controls.Add(FooterLabel)
            NewRowLink.Text = "Add a new row"
            AddHandler NewRowLink.LinkClicked, Sub(s, e) If ActiveView IsNot Nothing Then ActiveView.AddNewRow()
            Size = New Size(400, 200)
        End Sub

        Friend ReadOnly Property ActiveView As Views.Base.ColumnView
            Get
                Return TryCast(_MainView, Views.Base.ColumnView)
            End Get
        End Property

        Friend ReadOnly Property IsInitializing As Boolean
            Get
                Return _InitCount > 0
            End Get
        End Property

        ''' <summary>The view that shows the data; switching it moves the grid to the new view's columns.</summary>
        Public Property MainView As Views.Base.BaseView
            Get
                Return _MainView
            End Get
            Set(value As Views.Base.BaseView)
                If value Is _MainView Then Return
                Dim old As Views.Base.ColumnView = ActiveView
                _MainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.SetGridControl(Me)
                End If
                If old IsNot Nothing Then old.Detach()
                If ActiveView IsNot Nothing Then ActiveView.Attach()
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                ' The same list bound again is read again, as RefreshDataSource reads it.
                Dim newSource As Boolean = value IsNot _DataSource
                _DataSource = value
                If ActiveView IsNot Nothing Then ActiveView.Rebind(newSource)
            End Set
        End Property

        ''' <summary>Reads the data source again, so rows added, removed or changed in it show.</summary>
        Public Sub RefreshDataSource()
            If ActiveView IsNot Nothing Then ActiveView.Rebind(False)
        End Sub

        Public Sub ForceInitialize()
            If ActiveView IsNot Nothing AndAlso Not ActiveView.IsAttached Then ActiveView.Attach()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _InitCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _InitCount > 0 Then _InitCount -= 1
            If _InitCount = 0 AndAlso ActiveView IsNot Nothing Then ActiveView.Attach()
        End Sub

        Friend Sub RaiseClick(e As EventArgs)
            OnClick(e)
        End Sub

        Friend Sub RaiseDoubleClick(e As EventArgs)
            OnDoubleClick(e)
        End Sub

        Friend Sub RaiseMouseDown(e As MouseEventArgs)
            OnMouseDown(e)
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub
    End Class

    Public Enum ColumnFilterMode
        Value
        DisplayText
    End Enum

    ''' <summary>The record-navigation bar of the grid; its settings are kept, it is not shown.</summary>
    Public Class ControlNavigator
        Inherits Control

        Public Property TextLocation As XtraEditors.NavigatorButtonsTextLocation
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property ToolTipIconType As Utils.ToolTipIconType
        Public Property AllowHtmlTextInToolTip As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
    End Class

    ''' <summary>The views of a grid; adding a view ties it to the grid.</summary>
    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of Views.Base.BaseView)

        Private ReadOnly _Owner As GridControl

        Friend Sub New(owner As GridControl)
            _Owner = owner
        End Sub

        Public Sub AddRange(views As Views.Base.BaseView())
            For Each v As Views.Base.BaseView In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Views.Base.BaseView)
            MyBase.InsertItem(index, item)
            item.SetGridControl(_Owner)
        End Sub
    End Class

    Public Class GridLevelNode
        Public Property RelationName As String
        Public Property LevelTemplate As Views.Base.BaseView
        Public ReadOnly Property Nodes As New List(Of GridLevelNode)
    End Class

    ''' <summary>A total over a column's values, shown in the grid's footer.</summary>
    Public Class GridSummaryItem
        Public Property SummaryType As Data.SummaryItemType = Data.SummaryItemType.None
        Public Property FieldName As String = String.Empty
        Public Property DisplayFormat As String = String.Empty
        Public Property Tag As Object

        Public Sub New()
        End Sub

        Public Sub New(summaryType As Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = If(fieldName, String.Empty)
            Me.DisplayFormat = If(displayFormat, String.Empty)
        End Sub

        ''' <summary>The summary of the given values as text, or Nothing when this item sums nothing.</summary>
        Friend Function Calculate(values As IEnumerable(Of Object)) As String
            Dim result As Object
            Dim numbers As New List(Of Decimal)
            For Each v As Object In values
                Dim d As Decimal
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso Decimal.TryParse(v.ToString(), d) Then numbers.Add(d)
            Next
            Select Case SummaryType
                Case Data.SummaryItemType.Sum : result = numbers.Sum()
                Case Data.SummaryItemType.Min : result = If(numbers.Count = 0, CType(Nothing, Object), numbers.Min())
                Case Data.SummaryItemType.Max : result = If(numbers.Count = 0, CType(Nothing, Object), numbers.Max())
                Case Data.SummaryItemType.Average : result = If(numbers.Count = 0, CType(Nothing, Object), numbers.Average())
                Case Data.SummaryItemType.Count : result = values.Count()
                Case Else : Return Nothing
            End Select
            If result Is Nothing Then Return String.Empty
            If String.IsNullOrEmpty(DisplayFormat) Then Return result.ToString()
            Try
                Return String.Format(DisplayFormat, result)
            Catch ex As FormatException
                Return result.ToString()
            End Try
        End Function
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem

        Public Sub New()
        End Sub

        Public Sub New(summaryType As Data.SummaryItemType)
            MyBase.New(summaryType, String.Empty, String.Empty)
        End Sub

        Public Sub New(summaryType As Data.SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)

        Public Sub AddRange(items As GridSummaryItem())
            For Each i As GridSummaryItem In items
                Add(i)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowGroup As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property AllowSort As Utils.DefaultBoolean = Utils.DefaultBoolean.Default
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    ''' <summary>
    ''' One column of a view: the data field it shows (FieldName), its caption, place (Visible,
    ''' VisibleIndex), width, editor (ColumnEdit), format and sort order.
    ''' </summary>
    Public Class GridColumn
        Inherits Component

        Private _Caption As String = String.Empty
        Private _FieldName As String = String.Empty
        Private _Visible As Boolean
        Private _Order As Double = -1
        Private _Width As Integer = 75
        Private _ColumnEdit As XtraEditors.Repository.RepositoryItem
        Private _SortOrder As Data.ColumnSortOrder = Data.ColumnSortOrder.None
        Private _GroupIndex As Integer = -1
        Friend View As Views.Base.ColumnView
        Friend GridColumnCell As DataGridViewColumn
        Friend SortIndex As Integer

        Public Property Name As String = String.Empty
        Public Property Tag As Object
        Public Property ToolTip As String
        Public Property FilterMode As ColumnFilterMode
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo()
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection()

        Public Property Caption As String
            Get
                Return _Caption
            End Get
            Set(value As String)
                _Caption = If(value, String.Empty)
                If GridColumnCell IsNot Nothing Then GridColumnCell.HeaderText = GetCaption()
            End Set
        End Property

        Friend Function GetCaption() As String
            If _Caption.Length > 0 Then Return _Caption
            Return _FieldName
        End Function

        Public Property FieldName As String
            Get
                Return _FieldName
            End Get
            Set(value As String)
                _FieldName = If(value, String.Empty)
                Changed(True)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                If value = _Visible Then Return
                VisibleIndex = If(value, Integer.MaxValue, -1)
            End Set
        End Property

        ''' <summary>
        ''' The place among the shown columns (they are always numbered 0, 1, 2...); setting it moves
        ''' the column there, -1 hides it. While the view is being initialized the places are only
        ''' noted and numbered at its end.
        ''' </summary>
        Public Property VisibleIndex As Integer
            Get
                If Not _Visible Then Return -1
                If View Is Nothing Then Return CInt(Math.Max(0, Math.Ceiling(_Order)))
                Return View.Columns.Where(Function(c) c.Visible AndAlso c.Before(Me)).Count()
            End Get
            Set(value As Integer)
                _Visible = value >= 0
                _Order = If(value >= 0, value - 0.5, -1)
                If View IsNot Nothing AndAlso Not View.IsInitializing Then View.Columns.Renumber()
                Changed(False)
            End Set
        End Property

        ''' <summary>Whether this shown column comes before another one.</summary>
        Friend Function Before(other As GridColumn) As Boolean
            If _Order <> other._Order Then Return _Order < other._Order
            Return View.Columns.IndexOf(Me) < View.Columns.IndexOf(other)
        End Function

        Friend Sub SetOrder(order As Double)
            _Order = order
        End Sub

        ''' <summary>Notes a place (or -1, hidden) without moving the other columns.</summary>
        Friend Sub SetPlace(index As Integer)
            _Visible = index >= 0
            _Order = index
        End Sub

        Public Property Width As Integer
            Get
                If GridColumnCell IsNot Nothing Then Return GridColumnCell.Width
                Return _Width
            End Get
            Set(value As Integer)
                _Width = value
                If GridColumnCell IsNot Nothing AndAlso value > 0 Then GridColumnCell.Width = value
            End Set
        End Property

        Public Property ColumnEdit As XtraEditors.Repository.RepositoryItem
            Get
                Return _ColumnEdit
            End Get
            Set(value As XtraEditors.Repository.RepositoryItem)
                _ColumnEdit = value
                Changed(True)
            End Set
        End Property

        ''' <summary>The editor used for the column: ColumnEdit, or one chosen by the field's type.</summary>
        Public ReadOnly Property RealColumnEdit As XtraEditors.Repository.RepositoryItem
            Get
                If _ColumnEdit IsNot Nothing Then Return _ColumnEdit
                If View IsNot Nothing Then Return View.DefaultEditorFor(Me)
                Return New XtraEditors.Repository.RepositoryItemTextEdit()
            End Get
        End Property

        Public Property SortOrder As Data.ColumnSortOrder
            Get
                Return _SortOrder
            End Get
            Set(value As Data.ColumnSortOrder)
                _SortOrder = value
                If View IsNot Nothing Then View.OnSortChanged()
            End Set
        End Property

        ''' <summary>Sets the sort order without sorting the rows again.</summary>
        Friend Sub SortOrderSilently(value As Data.ColumnSortOrder)
            _SortOrder = value
        End Sub

        Public Property GroupIndex As Integer
            Get
                Return _GroupIndex
            End Get
            Set(value As Integer)
                _GroupIndex = value
                If View IsNot Nothing Then View.OnSortChanged()
            End Set
        End Property

        ''' <summary>Groups the rows by this column: they are kept together, ordered by its value, and the column is shown, as no group rows tell its value.</summary>
        Public Sub Group()
            If _GroupIndex >= 0 Then Return
            Dim count As Integer = 0
            If View IsNot Nothing Then count = View.Columns.Where(Function(c) c.GroupIndex >= 0).Count()
            ' In DevExpress, a grouped column by default leaves the row of column headers and its
            ' values head the group rows; this stub instead makes the column shown.
            Visible = True
            GroupIndex = count
        End Sub

        Private Sub Changed(rebuild As Boolean)
            If View IsNot Nothing Then View.OnColumnChanged(Me, rebuild)
        End Sub
    End Class

    Public Class LayoutViewColumn
        Inherits GridColumn

        Private _Field As Views.Layout.LayoutViewField

        ''' <summary>The card field that shows this column; hiding the field hides the column.</summary>
        Public Property LayoutViewField As Views.Layout.LayoutViewField
            Get
                Return _Field
            End Get
            Set(value As Views.Layout.LayoutViewField)
                _Field = value
                If value IsNot Nothing Then value.Column = Me
            End Set
        End Property
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As Data.ColumnSortOrder
    End Class

    ''' <summary>The sort of a view, in order of priority; adding an entry sorts its column.</summary>
    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)

        Private ReadOnly _View As Views.Base.ColumnView

        Friend Sub New(view As Views.Base.ColumnView)
            _View = view
        End Sub

        Public Sub AddRange(items As GridColumnSortInfo())
            For Each i As GridColumnSortInfo In items
                Add(i)
            Next
        End Sub

        ''' <summary>The first GroupCount entries group the rows, the others sort them.</summary>
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            item.Column.SortIndex = Count - 1
            If Count - 1 < _View.GroupCount Then item.Column.GroupIndex = Count - 1
            item.Column.SortOrder = item.SortOrder
        End Sub
    End Class

    ''' <summary>The columns of a view, found by position or by field name.</summary>
    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _View As Views.Base.ColumnView

        Friend Sub New(view As Views.Base.ColumnView)
            _View = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Friend Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c As GridColumn In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Sub AddRange(columns As GridColumn())
            For Each c As GridColumn In columns
                Add(c)
            Next
        End Sub

        ''' <summary>Numbers the shown columns 0, 1, 2... in their present order.</summary>
        Friend Sub Renumber()
            Dim i As Integer = 0
            For Each c As GridColumn In Me.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex).ToList()
                c.SetOrder(i)
                i += 1
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = _View
            _View.OnColumnChanged(item, True)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As GridColumn = Me(index)
            MyBase.RemoveItem(index)
            item.View = Nothing
            _View.OnColumnChanged(item, True)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c As GridColumn In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            _View.OnColumnChanged(Nothing, True)
        End Sub
    End Class

End Namespace
