' Stands in for DevExpress XtraBars: bar items (buttons, check items, editors, sub-menus) shown as ToolStrip items.
Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    ''' <summary>A keyboard shortcut of a bar item; the ribbon form runs the item when it is pressed.</summary>
    Public Class BarShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As Keys

        Friend ReadOnly Property IsExist As Boolean
            Get
                Return Key <> Keys.None
            End Get
        End Property
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The args carry only the item; DevExpress's ItemClickEventArgs also gives the clicked
        ''' link, which this stub has no property for.
        ''' </summary>
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItemAppearances
        Public ReadOnly Property Normal As New Utils.AppearanceObject()
    End Class

    ''' <summary>
    ''' A command of a ribbon or status bar. Each place it is shown (link) gets its own ToolStrip
    ''' item; the item's caption, glyph, state and visibility are kept in step with all of them,
    ''' and clicking any of them raises ItemClick.
    ''' </summary>
    Public MustInherit Class BarItem
        Inherits Component

        Private _Caption As String = String.Empty
        Private _Enabled As Boolean = True
        Private _Visibility As BarItemVisibility = BarItemVisibility.Always
        Private _Glyph As Image
        Private _LargeGlyph As Image
        Friend ReadOnly ToolItems As New List(Of ToolStripItem)
        Friend OwnerRibbon As Ribbon.RibbonControl

        Public Property Name As String = String.Empty
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property Description As String
        Public Property CategoryGuid As Guid
        Public Property ItemShortcut As BarShortcut
        Public Property RibbonStyle As Ribbon.RibbonItemStyles = Ribbon.RibbonItemStyles.All
        Public Property Alignment As BarItemLinkAlignment
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()
        Public ReadOnly Property ItemAppearance As New BarItemAppearances()
        Friend ReadOnly Links As New List(Of BarItemLink)

        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return _Caption
            End Get
            Set(value As String)
                _Caption = If(value, String.Empty)
                UpdateToolItems()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(value As Boolean)
                _Enabled = value
                UpdateToolItems()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _Visibility
            End Get
            Set(value As BarItemVisibility)
                _Visibility = value
                UpdateToolItems()
            End Set
        End Property

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _Visibility = BarItemVisibility.Always OrElse _Visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Public Property Glyph As Image
            Get
                Return _Glyph
            End Get
            Set(value As Image)
                _Glyph = value
                UpdateToolItems()
            End Set
        End Property

        Public Property LargeGlyph As Image
            Get
                Return _LargeGlyph
            End Get
            Set(value As Image)
                _LargeGlyph = value
                UpdateToolItems()
            End Set
        End Property

        ''' <summary>Runs the item as a click would.</summary>
        Friend Sub PerformClick()
            OnClick(If(Links.Count > 0, Links(0), Nothing))
        End Sub

        Friend Overridable Sub OnClick(link As BarItemLink)
            If Not _Enabled Then Return
            Dim e As New ItemClickEventArgs(Me)
            RaiseEvent ItemClick(If(CType(OwnerRibbon, Object), Me), e)
            If OwnerRibbon IsNot Nothing Then OwnerRibbon.RaiseItemClick(e)
        End Sub

        ''' <summary>The ToolStrip items that show this item at one link.</summary>
        Friend Overridable Function CreateToolItems(link As BarItemLink, large As Boolean) As IEnumerable(Of ToolStripItem)
            Return {CreateToolItem(link, large)}
        End Function

        ''' <summary>The ToolStrip item that shows this item at one link; large for a big ribbon button.</summary>
        Friend Overridable Function CreateToolItem(link As BarItemLink, large As Boolean) As ToolStripItem
            Dim b As New ToolStripButton()
            AddHandler b.Click, Sub(s, e) OnClick(link)
            Return Register(b, large)
        End Function

        Protected Function Register(t As ToolStripItem, large As Boolean) As ToolStripItem
            t.Tag = large
            t.ImageScaling = ToolStripItemImageScaling.None
            ToolItems.Add(t)
            AddHandler t.Disposed, Sub(s, e) ToolItems.Remove(t)
            ApplyTo(t)
            Return t
        End Function

        Protected Sub UpdateToolItems()
            For Each t As ToolStripItem In ToolItems.ToArray()
                ApplyTo(t)
            Next
        End Sub

        Protected Overridable Sub ApplyTo(t As ToolStripItem)
            Dim large As Boolean = TypeOf t.Tag Is Boolean AndAlso CBool(t.Tag)
            t.Text = _Caption
            t.Enabled = _Enabled
            t.Available = IsShown
            t.Image = If(large, If(_LargeGlyph, _Glyph), If(_Glyph, _LargeGlyph))
            t.TextImageRelation = If(large, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            t.DisplayStyle = If(t.Image Is Nothing OrElse _Caption.Length > 0, If(t.Image Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText), ToolStripItemDisplayStyle.Image)
            t.ToolTipText = _Caption
            If ItemShortcut IsNot Nothing AndAlso ItemShortcut.IsExist Then t.ToolTipText &= " (" & New KeysConverter().ConvertToString(ItemShortcut.Key) & ")"
            If ItemAppearance.Normal.Options.UseFont AndAlso ItemAppearance.Normal.Font IsNot Nothing Then t.Font = ItemAppearance.Normal.Font
            If Appearance.Options.UseForeColor Then t.ForeColor = Appearance.ForeColor
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A button that stays pressed while Checked.</summary>
    Public Class BarCheckItem
        Inherits BarItem

        Private _Checked As Boolean

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return _Checked
            End Get
            Set(value As Boolean)
                If value = _Checked Then Return
                _Checked = value
                UpdateToolItems()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me))
            End Set
        End Property

        Friend Overrides Sub OnClick(link As BarItemLink)
            If Not Enabled Then Return
            Checked = Not _Checked
            MyBase.OnClick(link)
        End Sub

        Friend Overrides Function CreateToolItem(link As BarItemLink, large As Boolean) As ToolStripItem
            If link IsNot Nothing AndAlso link.InMenu Then
                Dim m As New ToolStripMenuItem()
                AddHandler m.Click, Sub(s, e) OnClick(link)
                Return Register(m, large)
            End If
            Return MyBase.CreateToolItem(link, large)
        End Function

        Protected Overrides Sub ApplyTo(t As ToolStripItem)
            MyBase.ApplyTo(t)
            If TypeOf t Is ToolStripButton Then DirectCast(t, ToolStripButton).Checked = _Checked
            If TypeOf t Is ToolStripMenuItem Then DirectCast(t, ToolStripMenuItem).Checked = _Checked
        End Sub
    End Class

    ''' <summary>Text (and glyph) shown in a bar, such as a status line.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Public Property TextAlignment As StringAlignment = StringAlignment.Near

        Friend Overrides Function CreateToolItem(link As BarItemLink, large As Boolean) As ToolStripItem
            Dim l As New ToolStripLabel()
            AddHandler l.Click, Sub(s, e) OnClick(link)
            Return Register(l, large)
        End Function

        Protected Overrides Sub ApplyTo(t As ToolStripItem)
            MyBase.ApplyTo(t)
            t.TextAlign = If(TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, If(TextAlignment = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            If Appearance.Options.UseBackColor Then t.BackColor = Appearance.BackColor
        End Sub
    End Class

    ''' <summary>An editor in a bar: Edit gives the kind of editor, EditValue its value.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private _Edit As XtraEditors.Repository.RepositoryItem
        Private _EditValue As Object
        Private _Syncing As Boolean
        Private ReadOnly _Editors As New List(Of Control)

        Public Property Width As Integer = 100

        Public Event EditValueChanged As EventHandler

        Public Property Edit As XtraEditors.Repository.RepositoryItem
            Get
                Return _Edit
            End Get
            Set(value As XtraEditors.Repository.RepositoryItem)
                ' Here the setter only stores the repository item, so editors already created for
                ' existing links keep their old kind, unlike DevExpress, which rebuilds the item's
                ' editors when Edit changes.
                _Edit = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return _EditValue
            End Get
            Set(value As Object)
                If Object.Equals(value, _EditValue) Then Return
                _EditValue = value
                _Syncing = True
                For Each c As Control In _Editors
                    DirectCast(c, XtraEditors.IValueEditor).EditValue = value
                Next
                _Syncing = False
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateToolItem(link As BarItemLink, large As Boolean) As ToolStripItem
            Dim item As XtraEditors.Repository.RepositoryItem = If(_Edit, New XtraEditors.Repository.RepositoryItemTextEdit())
            Dim editor As Control = item.CreateEditor()
            If Not TypeOf editor Is XtraEditors.IValueEditor Then editor = New XtraEditors.TextEdit()
            Dim ve As XtraEditors.IValueEditor = DirectCast(editor, XtraEditors.IValueEditor)
            ve.EditValue = _EditValue
            editor.Width = Width
            editor.MinimumSize = New Size(Width, 0)
            If TypeOf editor Is CheckBox Then editor.BackColor = Color.Transparent
            AddHandler editor.TextChanged, Sub(s, e) OnEditorChanged(ve)
            If TypeOf editor Is CheckBox Then AddHandler DirectCast(editor, CheckBox).CheckedChanged, Sub(s, e) OnEditorChanged(ve)
            If TypeOf editor Is ComboBox Then AddHandler DirectCast(editor, ComboBox).SelectedIndexChanged, Sub(s, e) OnEditorChanged(ve)
            If TypeOf editor Is XtraEditors.DateEdit Then AddHandler DirectCast(editor, XtraEditors.DateEdit).EditValueChanged, Sub(s, e) OnEditorChanged(ve)
            _Editors.Add(editor)
            Dim host As New ToolStripControlHost(editor) With {.AutoSize = False, .Width = Width}
            AddHandler host.Disposed, Sub(s, e) _Editors.Remove(editor)
            Return Register(host, False)
        End Function

        ''' <summary>The caption before the editor (a check box shows it itself).</summary>
        Friend Overrides Function CreateToolItems(link As BarItemLink, large As Boolean) As IEnumerable(Of ToolStripItem)
            Dim host As ToolStripItem = CreateToolItem(link, large)
            If String.IsNullOrEmpty(Caption) OrElse TypeOf DirectCast(host, ToolStripControlHost).Control Is CheckBox Then Return {host}
            Return {Register(New ToolStripLabel(), False), host}
        End Function

        Private Sub OnEditorChanged(editor As XtraEditors.IValueEditor)
            If _Syncing Then Return
            EditValue = editor.EditValue
        End Sub

        Protected Overrides Sub ApplyTo(t As ToolStripItem)
            Dim host As ToolStripControlHost = TryCast(t, ToolStripControlHost)
            If host Is Nothing Then
                MyBase.ApplyTo(t)
                t.Image = Nothing
                t.DisplayStyle = ToolStripItemDisplayStyle.Text
                Return
            End If
            host.Enabled = Enabled
            host.Available = IsShown
            host.ToolTipText = Caption
            If TypeOf host.Control Is CheckBox Then host.Control.Text = Caption
        End Sub
    End Class

    ''' <summary>A drop-down of other items; Popup is raised before it opens.</summary>
    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(True)
        Public ReadOnly Property MenuAppearance As New MenuAppearances()

        Public Event Popup As EventHandler

        Friend Overrides Function CreateToolItem(link As BarItemLink, large As Boolean) As ToolStripItem
            Dim t As ToolStripDropDownItem
            If link IsNot Nothing AndAlso link.InMenu Then t = New ToolStripMenuItem() Else t = New ToolStripDropDownButton()
            t.DropDownItems.Add(New ToolStripSeparator())
            AddHandler t.DropDownOpening, Sub(s, e)
                                              RaiseEvent Popup(Me, EventArgs.Empty)
                                              ItemLinks.Fill(t.DropDownItems, False, OwnerRibbon)
                                          End Sub
            Return Register(t, large)
        End Function
    End Class

    Public Class MenuAppearances
        Public ReadOnly Property MenuBar As New Utils.AppearanceObject()
    End Class

    ''' <summary>Items shown side by side as one group.</summary>
    Public Class BarButtonGroup
        Inherits BarItem

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(False)
    End Class

    ''' <summary>Items shown in place of this one.</summary>
    Public Class BarLinkContainerItem
        Inherits BarItem

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(False)
    End Class

    ''' <summary>One place where an item is shown.</summary>
    Public Class BarItemLink
        Friend Sub New(item As BarItem, inMenu As Boolean)
            Me.Item = item
            Me.InMenu = inMenu
        End Sub

        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Alignment As BarItemLinkAlignment
        Friend ReadOnly Property InMenu As Boolean

        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    ''' <summary>The links of a ribbon group, sub-menu or bar; a change asks the owner to show them again.</summary>
    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItemLink)

        Private ReadOnly _InMenu As Boolean
        Friend Event Changed As EventHandler

        Friend Sub New(inMenu As Boolean)
            _InMenu = inMenu
        End Sub

        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item, _InMenu) With {.BeginGroup = beginGroup}
            MyBase.Add(link)
            Return link
        End Function

        Public Sub AddRange(items As BarItem())
            For Each i As BarItem In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BarItemLink)
            MyBase.InsertItem(index, item)
            item.Item.Links.Add(item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Item.Links.Remove(Me(index))
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each l As BarItemLink In Me
                l.Item.Links.Remove(l)
            Next
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Puts a ToolStrip item for each link into the given list, replacing what it held.</summary>
        Friend Sub Fill(target As ToolStripItemCollection, large As Boolean, ribbon As Ribbon.RibbonControl)
            For Each old As ToolStripItem In target.Cast(Of ToolStripItem)().ToArray()
                target.Remove(old)
                old.Dispose()
            Next
            For Each link As BarItemLink In Me
                AddLink(target, link, large, ribbon)
            Next
        End Sub

        Friend Shared Sub AddLink(target As ToolStripItemCollection, link As BarItemLink, large As Boolean, ribbon As Ribbon.RibbonControl)
            If link.Item.OwnerRibbon Is Nothing Then link.Item.OwnerRibbon = ribbon
            If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
            Dim nested As BarItemLinkCollection = Nothing
            If TypeOf link.Item Is BarButtonGroup Then nested = DirectCast(link.Item, BarButtonGroup).ItemLinks
            If TypeOf link.Item Is BarLinkContainerItem Then nested = DirectCast(link.Item, BarLinkContainerItem).ItemLinks
            If nested IsNot Nothing Then
                For Each inner As BarItemLink In nested
                    AddLink(target, inner, False, ribbon)
                Next
                Return
            End If
            For Each t As ToolStripItem In link.Item.CreateToolItems(link, large)
                If link.Alignment = BarItemLinkAlignment.Right OrElse link.Item.Alignment = BarItemLinkAlignment.Right Then t.Alignment = ToolStripItemAlignment.Right
                target.Add(t)
            Next
        End Sub
    End Class

End Namespace
