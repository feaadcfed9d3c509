' Stands in for DevExpress XtraBars.Ribbon: a ribbon of pages and groups, a status bar and the ribbon form, as ToolStrips.
Namespace DevExpress.XtraBars.Ribbon

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default]
        Show
        Hide
        ShowOnMultiplePages
    End Enum

    ''' <summary>A form that shows a ribbon on top and a status bar below, and runs item shortcuts.</summary>
    Public Class RibbonForm
        Inherits XtraEditors.XtraForm

        Private _Ribbon As RibbonControl

        Public Property StatusBar As RibbonStatusBar

        ''' <summary>
        ''' Only stored. The ribbon is never placed in the form's title bar, whereas a DevExpress
        ''' RibbonForm draws its caption and window buttons inside the ribbon.
        ''' </summary>
        Public Property Ribbon As RibbonControl
            Get
                Return _Ribbon
            End Get
            Set(value As RibbonControl)
                _Ribbon = value
            End Set
        End Property

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If _Ribbon IsNot Nothing Then
                For Each item As BarItem In _Ribbon.Items
                    If item.ItemShortcut IsNot Nothing AndAlso item.ItemShortcut.Key = keyData AndAlso item.Enabled AndAlso item.IsShown Then
                        item.PerformClick()
                        Return True
                    End If
                Next
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

    Public Class RibbonPageGroupEventArgs
        Inherits EventArgs

        Public Sub New(pageGroup As RibbonPageGroup)
            Me.PageGroup = pageGroup
        End Sub

        Public ReadOnly Property PageGroup As RibbonPageGroup
    End Class

    Public Delegate Sub RibbonPageGroupEventHandler(sender As Object, e As RibbonPageGroupEventArgs)

    ''' <summary>A group of commands on a ribbon page; its caption button raises CaptionButtonClick.</summary>
    Public Class RibbonPageGroup
        Inherits Component

        Private _Text As String = String.Empty
        Private _Visible As Boolean = True
        Friend Page As RibbonPage

        Public Property Name As String = String.Empty
        Public Property ShowCaptionButton As Boolean = True
        Public Property AllowTextClipping As Boolean = True
        ''' <summary>
        ''' Kept but never read. Groups here never shrink, whereas DevExpress reduces a group with
        ''' AllowMinimize to a single drop-down button when the ribbon is too narrow to show it
        ''' whole.
        ''' </summary>
        Public Property AllowMinimize As Boolean = True
        Public Property Glyph As Image
        Public Property Tag As Object
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(False)

        Public Event CaptionButtonClick As RibbonPageGroupEventHandler

        Public Sub New()
            AddHandler ItemLinks.Changed, Sub(s, e) Changed()
        End Sub

        Public Sub New(text As String)
            Me.New()
            _Text = text
        End Sub

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = If(value, String.Empty)
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                Changed()
            End Set
        End Property

        Friend ReadOnly Property HasCaptionButton As Boolean
            Get
                Return ShowCaptionButton AndAlso CaptionButtonClickEvent IsNot Nothing
            End Get
        End Property

        Friend Sub OnCaptionButtonClick()
            RaiseEvent CaptionButtonClick(If(Page IsNot Nothing, CType(Page.Ribbon, Object), Me), New RibbonPageGroupEventArgs(Me))
        End Sub

        Private Sub Changed()
            If Page IsNot Nothing AndAlso Page.Ribbon IsNot Nothing Then Page.Ribbon.LayoutChanged()
        End Sub
    End Class

    Public Class RibbonPageGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPageGroup)

        Private ReadOnly _Page As RibbonPage

        Friend Sub New(page As RibbonPage)
            _Page = page
        End Sub

        Public Sub AddRange(groups As RibbonPageGroup())
            For Each g As RibbonPageGroup In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            MyBase.InsertItem(index, item)
            item.Page = _Page
            _Page.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Page = Nothing
            MyBase.RemoveItem(index)
            _Page.Changed()
        End Sub
    End Class

    ''' <summary>A tab of the ribbon, holding groups.</summary>
    Public Class RibbonPage
        Inherits Component

        Private _Text As String = String.Empty
        Private _Visible As Boolean = True
        Friend Ribbon As RibbonControl

        Public Property Name As String = String.Empty
        Public Property Tag As Object
        ''' <summary>
        ''' Kept but never read. No image appears on the page's header button, unlike DevExpress,
        ''' which draws RibbonPage.Image beside the page caption.
        ''' </summary>
        Public Property Image As Image
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()
        Public ReadOnly Property Groups As RibbonPageGroupCollection

        Public Sub New()
            Groups = New RibbonPageGroupCollection(Me)
        End Sub

        Public Sub New(text As String)
            Me.New()
            _Text = text
        End Sub

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = If(value, String.Empty)
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                Changed()
            End Set
        End Property

        ''' <summary>The position of the page in its ribbon.</summary>
        Public ReadOnly Property PageIndex As Integer
            Get
                If Ribbon Is Nothing Then Return -1
                Return Ribbon.Pages.IndexOf(Me)
            End Get
        End Property

        Friend Sub Changed()
            If Ribbon IsNot Nothing Then Ribbon.LayoutChanged()
        End Sub
    End Class

    Public Class RibbonPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPage)

        Private ReadOnly _Ribbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            _Ribbon = ribbon
        End Sub

        Public Sub AddRange(pages As RibbonPage())
            For Each p As RibbonPage In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            MyBase.InsertItem(index, item)
            item.Ribbon = _Ribbon
            _Ribbon.LayoutChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Ribbon = Nothing
            MyBase.RemoveItem(index)
            _Ribbon.LayoutChanged()
        End Sub
    End Class

    ''' <summary>All items of a ribbon; items created here belong to it.</summary>
    Public Class RibbonBarItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Private ReadOnly _Ribbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            _Ribbon = ribbon
        End Sub

        Public Sub AddRange(items As BarItem())
            For Each i As BarItem In items
                If Not Contains(i) Then Add(i)
            Next
        End Sub

        Public Function CreateCheckItem(caption As String, check As Boolean) As BarCheckItem
            Dim item As New BarCheckItem() With {.Caption = caption, .Checked = check}
            Add(item)
            Return item
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            MyBase.InsertItem(index, item)
            item.OwnerRibbon = _Ribbon
            _Ribbon.MaxItemId = Math.Max(_Ribbon.MaxItemId, item.Id + 1)
        End Sub
    End Class

    ''' <summary>The quick-access toolbar: items shown beside the page headers.</summary>
    Public Class RibbonQuickAccessToolbar
        ''' <summary>
        ''' Kept but never read. The quick-access toolbar here gets no customize drop-down, which
        ''' DevExpress adds when ShowCustomizeItem is true.
        ''' </summary>
        Public Property ShowCustomizeItem As Boolean = True
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(False)
    End Class

    ''' <summary>
    ''' The ribbon: a header strip with the application menu, the quick-access items and one button
    ''' per page, above a strip with the selected page's groups of items.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _Header As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private ReadOnly _Body As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .ImageScalingSize = New Size(32, 32), .LayoutStyle = ToolStripLayoutStyle.Flow}
        Private _SelectedPage As RibbonPage
        Private _InitCount As Integer
        Private _HeaderShown As Boolean = True
        Private _ApplicationButtonDropDownControl As Object

        Public ReadOnly Property Items As RibbonBarItems
        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar()
        ''' <summary>
        ''' ExpandCollapseItem and ShowExpandCollapseButton are never read. The ribbon here cannot
        ''' be collapsed to its page headers, unlike DevExpress, which offers a button for that.
        ''' </summary>
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem()
        Public ReadOnly Property RepositoryItems As New XtraEditors.Repository.RepositoryItemCollection()
        Public Property MaxItemId As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property ApplicationIcon As Bitmap
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowExpandCollapseButton As Utils.DefaultBoolean = Utils.DefaultBoolean.Default

        Public Event SelectedPageChanged As EventHandler
        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            Items = New RibbonBarItems(Me)
            Pages = New RibbonPageCollection(Me)
            Dock = DockStyle.Top
            Controls.Add(_Body)
            Controls.Add(_Header)
            AddHandler Toolbar.ItemLinks.Changed, Sub(s, e) LayoutChanged()
            Height = 100
        End Sub

        Public Property ApplicationButtonDropDownControl As Object
            Get
                Return _ApplicationButtonDropDownControl
            End Get
            Set(value As Object)
                _ApplicationButtonDropDownControl = value
                Dim menu As ApplicationMenu = TryCast(value, ApplicationMenu)
                If menu IsNot Nothing Then menu.Ribbon = Me
                LayoutChanged()
            End Set
        End Property

        ''' <summary>The page whose groups are shown; setting it raises SelectedPageChanged.</summary>
        Public Property SelectedPage As RibbonPage
            Get
                If _SelectedPage Is Nothing OrElse Not Pages.Contains(_SelectedPage) Then Return Pages.FirstOrDefault(Function(p) p.Visible)
                Return _SelectedPage
            End Get
            Set(value As RibbonPage)
                If value Is SelectedPage AndAlso value Is _SelectedPage Then Return
                _SelectedPage = value
                LayoutChanged()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Sub RaiseItemClick(e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _InitCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _InitCount > 0 Then _InitCount -= 1
            LayoutChanged()
        End Sub

        Public Sub ForceInitialize()
            Rebuild()
        End Sub

        ''' <summary>Shows the ribbon again on the thread that made it, whichever thread changed it.</summary>
        Friend Sub LayoutChanged()
            If _InitCount <> 0 Then Return
            If IsHandleCreated AndAlso InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Rebuild))
                Return
            End If
            Rebuild()
        End Sub

        ''' <summary>Shows the page headers and the selected page's items again.</summary>
        Private Sub Rebuild()
            For Each item As BarItem In Items
                item.OwnerRibbon = Me
            Next
            _Header.SuspendLayout()
            _Body.SuspendLayout()
            Clear(_Header.Items)
            Dim menu As ApplicationMenu = TryCast(_ApplicationButtonDropDownControl, ApplicationMenu)
            If menu IsNot Nothing Then
                Dim app As New ToolStripDropDownButton("≡", ApplicationIcon)
                app.ShowDropDownArrow = False
                app.DropDownItems.Add(New ToolStripSeparator())
                AddHandler app.DropDownOpening, Sub(s, e) menu.ItemLinks.Fill(app.DropDownItems, False, Me)
                _Header.Items.Add(app)
            End If
            For Each link As BarItemLink In Toolbar.ItemLinks
                BarItemLinkCollection.AddLink(_Header.Items, link, False, Me)
            Next
            If Toolbar.ItemLinks.Count > 0 Then _Header.Items.Add(New ToolStripSeparator())
            Dim selected As RibbonPage = SelectedPage
            For Each page As RibbonPage In Pages
                If Not page.Visible Then Continue For
                Dim p As RibbonPage = page
                Dim tab As New ToolStripButton(page.Text) With {.Checked = page Is selected, .Name = page.Name}
                AddHandler tab.Click, Sub(s, e) SelectedPage = p
                _Header.Items.Add(tab)
            Next
            ' With Hide, only the whole header strip is hidden, and only when it holds nothing but
            ' page buttons. An application menu or quick-access items keep the page buttons
            ' visible. ShowOnMultiplePages acts like Show, even with one page. DevExpress hides
            ' the page headers themselves with Hide, and with ShowOnMultiplePages shows them only
            ' when more than one page is visible.
            _HeaderShown = ShowPageHeadersMode <> ShowPageHeadersMode.Hide OrElse _Header.Items.Count > Pages.Count
            _Header.Visible = _HeaderShown
            Clear(_Body.Items)
            If selected IsNot Nothing Then
                For Each group As RibbonPageGroup In selected.Groups
                    If Not group.Visible Then Continue For
                    If _Body.Items.Count > 0 Then _Body.Items.Add(New ToolStripSeparator())
                    For Each link As BarItemLink In group.ItemLinks
                        BarItemLinkCollection.AddLink(_Body.Items, link, LargeLink(link), Me)
                    Next
                    If group.HasCaptionButton Then
                        Dim b As New ToolStripButton("…") With {.ToolTipText = group.Text}
                        AddHandler b.Click, Sub(s, e) group.OnCaptionButtonClick()
                        _Body.Items.Add(b)
                    End If
                Next
            End If
            _Body.ResumeLayout()
            _Header.ResumeLayout()
            FitHeight()
        End Sub

        ''' <summary>The page's items wrap onto as many rows as the width needs; the ribbon is as high as they are.</summary>
        Private Sub FitHeight()
            If Width <= 0 Then Return
            Dim body As Integer = _Body.GetPreferredSize(New Size(Width, 0)).Height
            If _Body.Height <> body Then _Body.Height = body
            Dim h As Integer = If(_HeaderShown, _Header.PreferredSize.Height, 0) + body
            If Height <> h Then Height = h
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            FitHeight()
        End Sub

        Private Shared Function LargeLink(link As BarItemLink) As Boolean
            If (link.Item.RibbonStyle And RibbonItemStyles.Large) = 0 AndAlso link.Item.RibbonStyle <> RibbonItemStyles.Default Then Return False
            Return link.Item.LargeGlyph IsNot Nothing
        End Function

        Private Shared Sub Clear(items As ToolStripItemCollection)
            For Each t As ToolStripItem In items.Cast(Of ToolStripItem)().ToArray()
                items.Remove(t)
                t.Dispose()
            Next
        End Sub
    End Class

    ''' <summary>The status line below a ribbon form: its links shown in a ToolStrip.</summary>
    Public Class RibbonStatusBar
        Inherits Control

        Private ReadOnly _Strip As New StatusStrip() With {.Dock = DockStyle.Fill, .SizingGrip = False}

        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(False)

        Public Sub New()
            Dock = DockStyle.Bottom
            Controls.Add(_Strip)
            Height = 24
            AddHandler ItemLinks.Changed, Sub(s, e) ItemLinks.Fill(_Strip.Items, False, Ribbon)
        End Sub
    End Class

    ''' <summary>The menu behind the ribbon's application button.</summary>
    Public Class ApplicationMenu
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = String.Empty
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(True)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
