' Stands in for DevExpress XtraEditors: forms, buttons, panels and value editors as plain WinForms controls.
Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form

        '''<summary>The text options the designers set for the form; plain WinForms draws its own text.</summary>
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()

        ''' <summary>
        ''' Validates the controls a user can reach (enabled and visible), as WinForms on .NET does; Mono's
        ''' validates disabled ones too, so a disabled required box (a city the post code fills) blocked a save.
        ''' </summary>
        Public Overrides Function ValidateChildren() As Boolean
            Return ValidateChildren(ValidationConstraints.Enabled Or ValidationConstraints.Visible)
        End Function

        '''<summary>Sets up the form's bindings once, in one walk over its controls.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            PrepareBindings(Me)
            MyBase.OnLoad(e)
        End Sub

        Private Shared Sub PrepareBindings(parent As Control)
            For Each c As Control In parent.Controls
                For Each b As Binding In c.DataBindings
                    NullForReferenceMember(b)
                    ReadOnItemChanged(b)
                Next
                PrepareBindings(c)
            Next
        End Sub

        ''' <summary>
        ''' An emptied editor bound to a reference-type member writes Nothing back, as WinForms on .NET does;
        ''' Mono's bindings write DBNull, which a String property refuses, and cancel the editor's validation
        ''' (the shipment entry's empty shipper reference 2 blocked every save).
        ''' </summary>
        Private Shared Sub NullForReferenceMember(b As Binding)
            Dim member = b.BindingManagerBase?.GetItemProperties().Find(b.BindingMemberInfo.BindingField, True)
            If b.DataSourceNullValue Is DBNull.Value AndAlso member IsNot Nothing AndAlso Not member.PropertyType.IsValueType Then b.DataSourceNullValue = Nothing
        End Sub

        ''' <summary>
        ''' A BindingSource's ResetCurrentItem makes the controls bound to it read the current item again, as
        ''' WinForms on .NET does (a value that fails to format leaves the control as it was, when formatting is
        ''' enabled); Mono's kept the old values (the pieces dialog's totals never showed).
        ''' </summary>
        Private Shared Sub ReadOnItemChanged(b As Binding)
            Dim source = TryCast(b.DataSource, BindingSource)
            If source IsNot Nothing Then AddHandler source.ListChanged, Sub(s, a)
                                                                         Try
                                                                             If a.ListChangedType = ListChangedType.ItemChanged Then b.ReadValue()
                                                                         Catch ex As Exception When b.FormattingEnabled
                                                                         End Try
                                                                     End Sub
        End Sub

        ''' <summary>
        ''' When the form gets its BindingContext, every data-bound list on it takes its data source's
        ''' position. WinForms on .NET selects that item silently; Mono's raises SelectedIndexChanged for
        ''' it, so handlers ran in the constructor before the form had its record. The form holds those
        ''' events back while the context reaches its controls, and until it has its handle, as .NET
        ''' raises none before then (ShipmentEntryForm.ShowEdit binds its lists before ShowDialog).
        ''' </summary>
        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            HoldSelectedIndexChanged(Me, _Held)
            Try
                MyBase.OnBindingContextChanged(e)
            Finally
                If IsHandleCreated Then ReleaseHeld()
            End Try
        End Sub

        ''' <summary>
        ''' WinForms on .NET lets a form whose AutoValidate is EnableAllowFocusChange close while its focused
        ''' control fails validation; Mono cancels that close, so such a form's Cancel could not close it.
        ''' </summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If AutoValidate = AutoValidate.EnableAllowFocusChange AndAlso e.CloseReason = CloseReason.UserClosing Then e.Cancel = False
            MyBase.OnFormClosing(e)
        End Sub

        ''' <summary>
        ''' A modal form closes as on .NET: with Cancel for its result when it has none, through its
        ''' closing events, validating none of its controls. Mono's close validated them all and kept
        ''' the form open on a refusal (the cities correction's Cancel while a city was missing).
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_CLOSE As Integer = &H10
            If m.Msg <> WM_CLOSE OrElse Not Modal Then
                MyBase.WndProc(m)
            ElseIf DialogResult = DialogResult.None Then
                DialogResult = DialogResult.Cancel
            End If
        End Sub

        Private ReadOnly _Held As New List(Of Tuple(Of EventHandlerList, Object, [Delegate]))

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ReleaseHeld()
        End Sub

        ''' <summary>A handler the form attached again meanwhile (RegistrationForm) is not attached twice.</summary>
        Private Sub ReleaseHeld()
            For Each h In _Held
                For Each d As [Delegate] In h.Item3.GetInvocationList()
                    Dim current As [Delegate] = h.Item1(h.Item2)
                    If current Is Nothing OrElse Array.IndexOf(current.GetInvocationList(), d) < 0 Then h.Item1.AddHandler(h.Item2, d)
                Next
            Next
            _Held.Clear()
        End Sub

        Private Shared ReadOnly EventsOf As Reflection.PropertyInfo = GetType(Component).GetProperty("Events", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

        Private Shared Sub HoldSelectedIndexChanged(parent As Control, held As List(Of Tuple(Of EventHandlerList, Object, [Delegate])))
            For Each c As Control In parent.Controls
                If TypeOf c Is ListControl Then
                    Dim t As Type = c.GetType()
                    Dim key As Reflection.FieldInfo = Nothing
                    While key Is Nothing AndAlso t IsNot Nothing
                        key = t.GetField("SelectedIndexChangedEvent", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
                        t = t.BaseType
                    End While
                    If key IsNot Nothing Then
                        Dim list As EventHandlerList = DirectCast(EventsOf.GetValue(c), EventHandlerList)
                        Dim eventKey As Object = key.GetValue(Nothing)
                        Dim handler As [Delegate] = list(eventKey)
                        If handler IsNot Nothing Then
                            list.RemoveHandler(eventKey, handler)
                            held.Add(Tuple.Create(list, eventKey, handler))
                        End If
                    End If
                End If
                HoldSelectedIndexChanged(c, held)
            Next
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New Utils.AppearanceObject()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Appearance.ApplyTo(Me)
        End Sub
    End Class

    ''' <summary>A captioned frame around other controls.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public ReadOnly Property AppearanceCaption As New Utils.AppearanceObject()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If AppearanceCaption.Options.UseFont AndAlso AppearanceCaption.Font IsNot Nothing Then Font = AppearanceCaption.Font
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private _BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles = DevExpress.XtraEditors.Controls.BorderStyles.Default

        Public ReadOnly Property Appearance As New Utils.AppearanceObject()

        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return _BorderStyle
            End Get
            Set(value As DevExpress.XtraEditors.Controls.BorderStyles)
                _BorderStyle = value
                MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum NavigatorButtonsTextLocation
        None
        Center
        Begin
        [End]
    End Enum

    ''' <summary>What every value editor offers: its value, its settings and the change events.</summary>
    Friend Interface IValueEditor
        Property EditValue As Object
        ReadOnly Property Item As Repository.RepositoryItem
        ''' <summary>Runs the editor's validation now, as leaving it would; False when a handler cancels.</summary>
        Function ValidateValue() As Boolean
    End Interface

    ''' <summary>
    ''' The value-change bookkeeping shared by the editors: asks EditValueChanging (on the editor
    ''' and its settings) before a change is kept and raises EditValueChanged after.
    ''' </summary>
    Friend Class EditorEvents
        Private ReadOnly _Editor As Control
        Private ReadOnly _Item As Repository.RepositoryItem
        Friend OldValue As Object
        Friend Reverting As Boolean

        Friend Sub New(editor As Control, item As Repository.RepositoryItem)
            _Editor = editor
            _Item = item
        End Sub

        ''' <summary>True when the change from OldValue to newValue is allowed.</summary>
        Friend Function Changing(own As Action(Of DevExpress.XtraEditors.Controls.ChangingEventArgs), newValue As Object) As Boolean
            Dim e As New DevExpress.XtraEditors.Controls.ChangingEventArgs(newValue)
            own(e)
            If e.Cancel Then Return False
            Return _Item.RaiseEditValueChanging(_Editor, newValue)
        End Function

        Friend Sub Changed(newValue As Object)
            OldValue = newValue
            _Item.RaiseEditValueChanged(_Editor)
        End Sub
    End Class

    ''' <summary>A one-line text editor; a Numeric mask lets only a number be typed.</summary>
    Public Class TextEdit
        Inherits TextBox
        Implements IValueEditor

        Private ReadOnly _Properties As Repository.RepositoryItemTextEdit
        Private ReadOnly _Events As EditorEvents

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Public Sub New()
            Me.New(New Repository.RepositoryItemTextEdit())
        End Sub

        Friend Sub New(properties As Repository.RepositoryItemTextEdit)
            _Properties = properties
            _Events = New EditorEvents(Me, properties)
            _Events.OldValue = String.Empty
            AddHandler properties.PropertiesChanged, Sub(s, e) ApplyProperties()
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemTextEdit
            Get
                Return _Properties
            End Get
        End Property

        Private ReadOnly Property Item As Repository.RepositoryItem Implements IValueEditor.Item
            Get
                Return _Properties
            End Get
        End Property

        Private Function ValidateValue() As Boolean Implements IValueEditor.ValidateValue
            Dim e As New CancelEventArgs()
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function

        Protected Overridable Sub ApplyProperties()
            MyBase.ReadOnly = _Properties.ReadOnly
            If _Properties.MaxLength > 0 Then MaxLength = _Properties.MaxLength
            CharacterCasing = _Properties.CharacterCasing
        End Sub

        ''' <summary>The value the editor was given, before the user changed it.</summary>
        Public ReadOnly Property OldEditValue As Object

        Public Property EditValue As Object Implements IValueEditor.EditValue
            Get
                ' The value reads back as the editor's text, so a number or date set here comes
                ' back as a String, and Nothing or DBNull comes back as an empty string.
                ' DevExpress's TextEdit returns the object that was set until the user edits it.
                Return Text
            End Get
            Set(value As Object)
                _OldEditValue = value
                Text = If(value Is Nothing OrElse IsDBNull(value), String.Empty, _Properties.EditFormat.GetDisplayText(value))
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If _Events.Reverting Then Return
            If Not _Events.Changing(Sub(a) RaiseEvent EditValueChanging(Me, a), Text) Then
                _Events.Reverting = True
                Text = CStr(_Events.OldValue)
                SelectionStart = Text.Length
                _Events.Reverting = False
                Return
            End If
            MyBase.OnTextChanged(e)
            _Events.Changed(Text)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' Only single keystrokes are filtered here. A second decimal separator, a minus sign
            ' in the middle, or pasted text still get through, and the value stays text.
            ' DevExpress's numeric mask keeps the whole text a valid number.
            If _Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric AndAlso Not Char.IsControl(e.KeyChar) Then
                Dim sep As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                If Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar.ToString() = sep OrElse e.KeyChar = "-"c) Then e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            _Properties.RaiseValidating(Me, e)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Me.New(New Repository.RepositoryItemMemoEdit())
        End Sub

        Friend Sub New(properties As Repository.RepositoryItemMemoEdit)
            MyBase.New(properties)
            Multiline = True
            ScrollBars = properties.ScrollBars
            WordWrap = properties.WordWrap
            AcceptsReturn = True
        End Sub

        Public Shadows ReadOnly Property Properties As Repository.RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, Repository.RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>A check box whose value is what its settings store for the check state.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Implements ISupportInitialize, IValueEditor

        Private ReadOnly _Properties As Repository.RepositoryItemCheckEdit
        Private ReadOnly _Events As EditorEvents

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Public Sub New()
            Me.New(New Repository.RepositoryItemCheckEdit())
        End Sub

        Friend Sub New(properties As Repository.RepositoryItemCheckEdit)
            _Properties = properties
            _Events = New EditorEvents(Me, properties)
            _Events.OldValue = False
            AddHandler properties.PropertiesChanged, Sub(s, e) ApplyProperties()
            ApplyProperties()
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemCheckEdit
            Get
                Return _Properties
            End Get
        End Property

        Private ReadOnly Property Item As Repository.RepositoryItem Implements IValueEditor.Item
            Get
                Return _Properties
            End Get
        End Property

        Private Function ValidateValue() As Boolean Implements IValueEditor.ValidateValue
            Dim e As New CancelEventArgs()
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function

        Private Sub ApplyProperties()
            If Not String.IsNullOrEmpty(_Properties.Caption) Then Text = _Properties.Caption
            AutoCheck = Not _Properties.ReadOnly
        End Sub

        Public Property EditValue As Object Implements IValueEditor.EditValue
            Get
                Return _Events.OldValue
            End Get
            Set(value As Object)
                Checked = _Properties.IsChecked(value)
                _Events.OldValue = value
            End Set
        End Property

        Public Sub Toggle()
            Checked = Not Checked
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If _Events.Reverting Then Return
            Dim newValue As Object = _Properties.ValueByCheckState(Me, CheckState)
            If Not _Events.Changing(Sub(a) RaiseEvent EditValueChanging(Me, a), newValue) Then
                _Events.Reverting = True
                Checked = Not Checked
                _Events.Reverting = False
                Return
            End If
            MyBase.OnCheckedChanged(e)
            _Events.Changed(newValue)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyProperties()
        End Sub
    End Class

    ''' <summary>A drop-down of fixed items; with DisableTextEditor only an item can be chosen.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements IValueEditor

        Private ReadOnly _Properties As Repository.RepositoryItemComboBox
        Private ReadOnly _Events As EditorEvents

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Public Sub New()
            Me.New(New Repository.RepositoryItemComboBox())
        End Sub

        Friend Sub New(properties As Repository.RepositoryItemComboBox)
            _Properties = properties
            _Events = New EditorEvents(Me, properties)
            DropDownStyle = If(properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Sorted = properties.Sorted
            ' The items are copied once here, and this editor does not follow PropertiesChanged.
            ' Items added to Properties.Items later appear only after LoadItems is called.
            ' DevExpress's ComboBoxEdit shows its settings' current items without such a call.
            LoadItems()
        End Sub

        ''' <summary>Shows the items its settings hold now.</summary>
        Friend Sub LoadItems()
            _Events.Reverting = True
            Items.Clear()
            For Each i As Object In _Properties.Items
                Items.Add(i)
            Next
            ' ReadOnly disables the control in this stub, so it greys out and cannot take the
            ' focus. DevExpress's read-only editors stay enabled and focusable but refuse edits.
            Enabled = Not _Properties.ReadOnly
            _Events.Reverting = False
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemComboBox
            Get
                Return _Properties
            End Get
        End Property

        Private ReadOnly Property Item As Repository.RepositoryItem Implements IValueEditor.Item
            Get
                Return _Properties
            End Get
        End Property

        Private Function ValidateValue() As Boolean Implements IValueEditor.ValidateValue
            Dim e As New CancelEventArgs()
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function

        Public Property EditValue As Object Implements IValueEditor.EditValue
            Get
                If SelectedItem IsNot Nothing Then Return DevExpress.XtraEditors.Controls.ComboBoxItem.ValueOf(SelectedItem)
                Return If(Text.Length = 0, _Events.OldValue, Text)
            End Get
            Set(value As Object)
                _Events.Reverting = True
                Dim found As Integer = -1
                For i As Integer = 0 To Items.Count - 1
                    If Object.Equals(DevExpress.XtraEditors.Controls.ComboBoxItem.ValueOf(Items(i)), value) Then found = i : Exit For
                Next
                SelectedIndex = found
                If found < 0 AndAlso DropDownStyle = ComboBoxStyle.DropDown Then Text = If(value Is Nothing, String.Empty, value.ToString())
                _Events.OldValue = value
                _Events.Reverting = False
            End Set
        End Property

        Private Sub OnValueEdited()
            If _Events.Reverting Then Return
            Dim newValue As Object = If(SelectedItem IsNot Nothing, DevExpress.XtraEditors.Controls.ComboBoxItem.ValueOf(SelectedItem), Text)
            If Object.Equals(newValue, _Events.OldValue) Then Return
            If Not _Events.Changing(Sub(a) RaiseEvent EditValueChanging(Me, a), newValue) Then
                EditValue = _Events.OldValue
                Return
            End If
            _Events.Changed(newValue)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            OnValueEdited()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If DropDownStyle = ComboBoxStyle.DropDown AndAlso SelectedIndex < 0 Then OnValueEdited()
        End Sub

        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            _Properties.RaiseValidating(Me, e)
        End Sub
    End Class

    ''' <summary>A drop-down list over a data source: shows DisplayMember, keeps ValueMember.</summary>
    Public Class LookUpEdit
        Inherits ComboBox
        Implements IValueEditor

        Private ReadOnly _Properties As Repository.RepositoryItemLookUpEditBase
        Private ReadOnly _Events As EditorEvents
        Private _Items As IList

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As DevExpress.XtraEditors.Controls.ChangingEventHandler

        Public Sub New()
            Me.New(New Repository.RepositoryItemLookUpEdit())
        End Sub

        Friend Sub New(properties As Repository.RepositoryItemLookUpEditBase)
            _Properties = properties
            _Events = New EditorEvents(Me, properties)
            DropDownStyle = ComboBoxStyle.DropDownList
            AddHandler properties.PropertiesChanged, Sub(s, e) LoadItems()
            LoadItems()
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemLookUpEditBase
            Get
                Return _Properties
            End Get
        End Property

        Private ReadOnly Property Item As Repository.RepositoryItem Implements IValueEditor.Item
            Get
                Return _Properties
            End Get
        End Property

        Private Function ValidateValue() As Boolean Implements IValueEditor.ValidateValue
            Dim e As New CancelEventArgs()
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function

        Private Sub LoadItems()
            _Events.Reverting = True
            Items.Clear()
            _Items = _Properties.GetItems()
            For Each i As Object In _Items
                ' Each entry shows a single text per item. DevExpress's look-up shows its items in
                ' a popup that can hold several columns.
                Items.Add(_Properties.GetItemText(i))
            Next
            Enabled = Not _Properties.ReadOnly
            _Events.Reverting = False
            EditValue = _Events.OldValue
        End Sub

        Public Property EditValue As Object Implements IValueEditor.EditValue
            Get
                Return _Events.OldValue
            End Get
            Set(value As Object)
                _Events.Reverting = True
                SelectedIndex = If(value Is Nothing, -1, IndexOfValue(value))
                _Events.OldValue = value
                _Events.Reverting = False
            End Set
        End Property

        Private Function IndexOfValue(value As Object) As Integer
            Dim item As Object = _Properties.FindItem(value)
            If item Is Nothing Then Return -1
            Return _Items.IndexOf(item)
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _Events.Reverting OrElse SelectedIndex < 0 Then Return
            Dim newValue As Object = _Properties.GetItemValue(_Items(SelectedIndex))
            If Not _Events.Changing(Sub(a) RaiseEvent EditValueChanging(Me, a), newValue) Then
                EditValue = _Events.OldValue
                Return
            End If
            _Events.Changed(newValue)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            _Properties.RaiseValidating(Me, e)
        End Sub
    End Class

    Public Class DateEdit
        Inherits DateTimePicker
        Implements IValueEditor

        Private ReadOnly _Properties As Repository.RepositoryItemDateEdit
        Private ReadOnly _Events As EditorEvents
        Private _DroppedDown As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.New(New Repository.RepositoryItemDateEdit())
        End Sub

        Friend Sub New(properties As Repository.RepositoryItemDateEdit)
            _Properties = properties
            _Events = New EditorEvents(Me, properties)
            Format = DateTimePickerFormat.Short
            ' An empty value shows as an unchecked box beside the date, which still shows a date.
            ' DevExpress's DateEdit shows an empty text box instead.
            ShowCheckBox = True
            ' ReadOnly is read only once, here, and disables the picker. Later changes to the
            ' settings do not reach it. DevExpress's DateEdit follows its settings and stays
            ' enabled when read-only.
            Enabled = Not properties.ReadOnly
            AddHandler DropDown, Sub(s, e) _DroppedDown = True
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemDateEdit
            Get
                Return _Properties
            End Get
        End Property

        Private ReadOnly Property Item As Repository.RepositoryItem Implements IValueEditor.Item
            Get
                Return _Properties
            End Get
        End Property

        Private Function ValidateValue() As Boolean Implements IValueEditor.ValidateValue
            Dim e As New CancelEventArgs()
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function

        Public Property EditValue As Object Implements IValueEditor.EditValue
            Get
                If Not Checked Then Return Nothing
                Return Value
            End Get
            Set(v As Object)
                _Events.Reverting = True
                Dim d As DateTime
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso DateTime.TryParse(v.ToString(), d) Then
                    Value = d
                    Checked = True
                Else
                    Checked = False
                End If
                _Events.OldValue = EditValue
                _Events.Reverting = False
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            If _Events.Reverting OrElse _DroppedDown Then Return
            ' This stub's DateEdit has no EditValueChanging event of its own, so only the
            ' settings' EditValueChanging handlers can refuse a change. DevExpress's DateEdit
            ' raises EditValueChanging on the editor as well.
            If Not _Events.Changing(Sub(a) Return, EditValue) Then
                EditValue = _Events.OldValue
                Return
            End If
            _Events.Changed(EditValue)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' A date picked on the calendar is taken once the calendar is closed (Mono then focuses
        ''' the editor), as DevExpress takes it on closing its popup.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If Not _DroppedDown Then Return
            _DroppedDown = False
            If Not Object.Equals(EditValue, _Events.OldValue) Then OnValueChanged(e)
        End Sub

        ''' <summary>A click focuses the editor for typing, as a text editor's does (Mono's picker keeps the focus where a closed dialog left it).</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If Not Focused Then Focus()
            MyBase.OnMouseDown(e)
        End Sub
    End Class

    Public Class SpinEdit
        Inherits NumericUpDown
        Implements IValueEditor

        Private ReadOnly _Properties As Repository.RepositoryItemSpinEdit
        Private ReadOnly _Events As EditorEvents

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.New(New Repository.RepositoryItemSpinEdit())
        End Sub

        Friend Sub New(properties As Repository.RepositoryItemSpinEdit)
            _Properties = properties
            _Events = New EditorEvents(Me, properties)
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
            DecimalPlaces = 2
            MyBase.ReadOnly = properties.ReadOnly
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemSpinEdit
            Get
                Return _Properties
            End Get
        End Property

        Private ReadOnly Property Item As Repository.RepositoryItem Implements IValueEditor.Item
            Get
                Return _Properties
            End Get
        End Property

        Private Function ValidateValue() As Boolean Implements IValueEditor.ValidateValue
            Dim e As New CancelEventArgs()
            OnValidating(e)
            If e.Cancel Then Return False
            OnValidated(EventArgs.Empty)
            Return True
        End Function

        Public Property EditValue As Object Implements IValueEditor.EditValue
            Get
                Return Value
            End Get
            Set(v As Object)
                _Events.Reverting = True
                Dim d As Decimal
                If v IsNot Nothing AndAlso Decimal.TryParse(v.ToString(), d) Then Value = Math.Max(Minimum, Math.Min(Maximum, d))
                _Events.OldValue = Value
                _Events.Reverting = False
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            If _Events.Reverting Then Return
            ' As with DateEdit, there is no EditValueChanging event on this SpinEdit, so only the
            ' settings' handlers can refuse a change. DevExpress's SpinEdit raises it on the
            ' editor too.
            If Not _Events.Changing(Sub(a) Return, Value) Then
                EditValue = _Events.OldValue
                Return
            End If
            _Events.Changed(Value)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum

    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Combo
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Combo

        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Sub AddRange(buttons As EditorButton())
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub
    End Class

    ''' <summary>One column of a look-up's drop-down: the field shown and its caption.</summary>
    Public Class LookUpColumnInfo
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property FormatType As Utils.FormatType
        Public Property FormatString As String
        Public Property Visible As Boolean = True
        Public Property Alignment As Utils.HorzAlignment

        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As Utils.FormatType, formatString As String, visible As Boolean, alignment As Utils.HorzAlignment)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of LookUpColumnInfo)

        Public Sub AddRange(columns As LookUpColumnInfo())
            For Each c As LookUpColumnInfo In columns
                Add(c)
            Next
        End Sub
    End Class

    ''' <summary>An item of a combo box; the value is what the editor stores and shows.</summary>
    Public Class ComboBoxItem
        Public Property Value As Object

        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, String.Empty, Value.ToString())
        End Function

        Friend Shared Function ValueOf(item As Object) As Object
            Dim c As ComboBoxItem = TryCast(item, ComboBoxItem)
            Return If(c Is Nothing, item, c.Value)
        End Function
    End Class

    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)

        Public Sub AddRange(items As Object())
            For Each i As Object In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class ChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(newValue As Object)
            Me.NewValue = newValue
        End Sub

        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Class QueryValueByCheckStateEventArgs
        Inherits EventArgs

        Public Sub New(checkState As CheckState, value As Object)
            Me.CheckState = checkState
            Me.Value = value
        End Sub

        Public ReadOnly Property CheckState As CheckState
        Public Property Value As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub QueryValueByCheckStateEventHandler(sender As Object, e As QueryValueByCheckStateEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        Numeric
    End Enum

    Public Enum AutoCompleteType
        [Default]
    End Enum

    Public Class MaskProperties
        Public Property MaskType As MaskType = MaskType.None
        Public Property EditMask As String = String.Empty
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property AutoComplete As AutoCompleteType = AutoCompleteType.Default
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property SaveLiteral As Boolean = True
        Public Property PlaceHolder As Char = "_"c
        Public Property BeepOnError As Boolean
    End Class

End Namespace
