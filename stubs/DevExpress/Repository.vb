' Stands in for DevExpress XtraEditors.Repository: editor settings shared by stand-alone editors, bar items and grid cells.

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' The settings of one kind of editor. It makes the WinForms control that edits a value
    ''' (CreateEditor), turns a value into the text a grid cell shows (GetDisplayText) and raises
    ''' the editing events of every editor made from it.
    ''' </summary>
    Public MustInherit Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _ReadOnly As Boolean

        Public Property Name As String = String.Empty
        Public Property AllowFocused As Boolean = True
        Public Property Tag As Object
        Public Property ValidateOnEnterKey As Boolean
        Public Property AccessibleName As String
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo()
        Public ReadOnly Property EditFormat As New Utils.FormatInfo()
        Public ReadOnly Property Buttons As New Controls.EditorButtonCollection()

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As Controls.ChangingEventHandler
        Public Event Validating As CancelEventHandler
        Friend Event PropertiesChanged As EventHandler

        Public Property [ReadOnly] As Boolean
            Get
                Return _ReadOnly
            End Get
            Set(value As Boolean)
                _ReadOnly = value
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>
        ''' BeginInit does nothing in this stub, so setting ReadOnly or a lookup member between
        ''' BeginInit and EndInit raises PropertiesChanged at once. DevExpress holds such updates
        ''' back until EndInit, and here EndInit raises one more.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnPropertiesChanged()
        End Sub

        Protected Sub OnPropertiesChanged()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Asks the handlers whether a value may change; False when one cancels it.</summary>
        Friend Function RaiseEditValueChanging(editor As Object, newValue As Object) As Boolean
            Dim e As New Controls.ChangingEventArgs(newValue)
            RaiseEvent EditValueChanging(editor, e)
            Return Not e.Cancel
        End Function

        Friend Sub RaiseEditValueChanged(editor As Object)
            RaiseEvent EditValueChanged(editor, EventArgs.Empty)
        End Sub

        Friend Sub RaiseValidating(editor As Object, e As CancelEventArgs)
            RaiseEvent Validating(editor, e)
        End Sub

        ''' <summary>The control that edits one value with these settings.</summary>
        Friend MustOverride Function CreateEditor() As Control

        ''' <summary>The text shown for a value when no editor is open.</summary>
        Friend Overridable Function GetDisplayText(value As Object) As String
            Return DisplayFormat.GetDisplayText(value)
        End Function

        ''' <summary>How a grid cell shows the value: as text, as a check box or as a picture.</summary>
        Friend Overridable ReadOnly Property CellKind As CellKind
            Get
                Return CellKind.Text
            End Get
        End Property
    End Class

    Friend Enum CellKind
        Text
        Check
        Picture
    End Enum

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public Property MaxLength As Integer
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property NullValuePrompt As String = String.Empty
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public ReadOnly Property Mask As New Mask.MaskProperties()

        Friend Overrides Function CreateEditor() As Control
            Return New TextEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public Property TextEditStyle As Controls.TextEditStyles = Controls.TextEditStyles.Standard
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True

        Friend Overrides Function CreateEditor() As Control
            Return New MemoEdit(Me)
        End Function
    End Class

    ''' <summary>
    ''' This class has no editor of its own. CreateEditor is inherited, so the value is edited in a
    ''' plain TextEdit and is not shown as a clickable link, as DevExpress's HyperLinkEdit shows it.
    ''' </summary>
    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Friend Overrides Function CreateEditor() As Control
            Return New SpinEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTextEdit()
        Public Property AllowNullInput As Utils.DefaultBoolean = Utils.DefaultBoolean.Default

        Friend Overrides Function CreateEditor() As Control
            Return New DateEdit(Me)
        End Function

        Friend Overrides Function GetDisplayText(value As Object) As String
            If TypeOf value Is DateTime AndAlso DisplayFormat.FormatType = Utils.FormatType.None Then
                Return DirectCast(value, DateTime).ToShortDateString()
            End If
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    ''' <summary>A drop-down list of fixed items; the value is the chosen item (or the typed text).</summary>
    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property Items As New Controls.ComboBoxItemCollection()
        Public Property Sorted As Boolean

        Friend Overrides Function CreateEditor() As Control
            Return New ComboBoxEdit(Me)
        End Function
    End Class

    ''' <summary>
    ''' A drop-down over a list (DataSource): ValueMember gives the value stored, DisplayMember the
    ''' text shown. Without members the list items are both value and text.
    ''' </summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemButtonEdit

        Private _DataSource As Object
        Private _DisplayMember As String = String.Empty
        Private _ValueMember As String = String.Empty

        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _DisplayMember
            End Get
            Set(value As String)
                _DisplayMember = If(value, String.Empty)
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _ValueMember
            End Get
            Set(value As String)
                _ValueMember = If(value, String.Empty)
                OnPropertiesChanged()
            End Set
        End Property

        Friend Function GetItems() As IList
            If _DataSource Is Nothing Then Return New Object() {}
            Return ListBindingHelper.GetList(_DataSource, Nothing)
        End Function

        Private Function Member(item As Object, name As String) As Object
            If item Is Nothing OrElse String.IsNullOrEmpty(name) Then Return item
            Dim pd As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(name, True)
            If pd Is Nothing Then Return item
            Return pd.GetValue(item)
        End Function

        Friend Function GetItemValue(item As Object) As Object
            Return Member(item, _ValueMember)
        End Function

        Friend Function GetItemText(item As Object) As String
            Dim v As Object = Member(item, _DisplayMember)
            Return If(v Is Nothing, String.Empty, v.ToString())
        End Function

        ''' <summary>The list item whose value equals the given one, or Nothing.</summary>
        Friend Function FindItem(value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            For Each item As Object In GetItems()
                Dim v As Object = GetItemValue(item)
                If v IsNot Nothing AndAlso (v.Equals(value) OrElse String.Equals(v.ToString(), value.ToString())) Then Return item
            Next
            Return Nothing
        End Function

        Friend Overrides Function GetDisplayText(value As Object) As String
            Dim item As Object = FindItem(value)
            If item Is Nothing Then
                If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
                Return value.ToString()
            End If
            Return GetItemText(item)
        End Function

        Friend Overrides Function CreateEditor() As Control
            Return New LookUpEdit(Me)
        End Function
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public ReadOnly Property Columns As New Controls.LookUpColumnInfoCollection()
    End Class

    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public Property View As XtraGrid.Views.Grid.GridView
    End Class

    ''' <summary>
    ''' CreateEditor is inherited here too, so the value is edited in a plain TextEdit with no popup
    ''' container, unlike DevExpress's PopupContainerEdit.
    ''' </summary>
    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemButtonEdit
    End Class

    ''' <summary>A check box; the stored value is a Boolean unless QueryValueByCheckState gives another.</summary>
    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Property Caption As String = String.Empty
        Public Property AllowGrayed As Boolean

        Public Event QueryValueByCheckState As Controls.QueryValueByCheckStateEventHandler

        ''' <summary>The value to store for a check state, as the handlers of QueryValueByCheckState decide.</summary>
        Friend Function ValueByCheckState(editor As Object, state As CheckState) As Object
            Dim value As Object = If(state = CheckState.Indeterminate, Nothing, CObj(state = CheckState.Checked))
            Dim e As New Controls.QueryValueByCheckStateEventArgs(state, value)
            RaiseEvent QueryValueByCheckState(editor, e)
            Return e.Value
        End Function

        ''' <summary>Whether a stored value counts as checked.</summary>
        Friend Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            Dim b As Boolean
            If Boolean.TryParse(value.ToString(), b) Then Return b
            Return False
        End Function

        Friend Overrides Function CreateEditor() As Control
            Return New CheckEdit(Me)
        End Function

        Friend Overrides ReadOnly Property CellKind As CellKind
            Get
                Return CellKind.Check
            End Get
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Public Property ShowMenu As Boolean = True

        ''' <summary>
        ''' The editor is a plain PictureBox set to Zoom that takes none of this item's settings.
        ''' ShowMenu therefore has no effect and no context menu is offered, unlike DevExpress's
        ''' PictureEdit.
        ''' </summary>
        Friend Overrides Function CreateEditor() As Control
            Return New PictureBox() With {.SizeMode = PictureBoxSizeMode.Zoom}
        End Function

        Friend Overrides ReadOnly Property CellKind As CellKind
            Get
                Return CellKind.Picture
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This gives the same plain PictureBox, whereas DevExpress's ImageEdit shows its picture in a
    ''' drop-down.
    ''' </summary>
    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPictureEdit
    End Class

    ''' <summary>The repository items a grid or ribbon keeps for its editors.</summary>
    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)

        Public Sub AddRange(items As RepositoryItem())
            For Each item As RepositoryItem In items
                Add(item)
            Next
        End Sub
    End Class

End Namespace
