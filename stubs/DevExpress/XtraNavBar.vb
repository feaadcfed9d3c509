' Stands in for DevExpress XtraNavBar: a column of groups whose headers open and close the panels they hold.
Namespace DevExpress.XtraNavBar

    ''' <summary>The panel of a navigation group that holds its controls.</summary>
    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    ''' <summary>A group of the navigation bar: a caption header over its control container.</summary>
    Public Class NavBarGroup
        Inherits Component

        Private _Caption As String = String.Empty
        Private _Expanded As Boolean = True
        Private _Visible As Boolean = True
        Private _ControlContainer As NavBarGroupControlContainer
        Friend NavBar As NavBarControl

        Public Property Name As String = String.Empty
        Public Property Tag As Object
        Public Property GroupClientHeight As Integer = 100
        Public Property GroupStyle As NavBarGroupStyle = NavBarGroupStyle.Default

        Public Sub New()
        End Sub

        Public Sub New(caption As String)
            _Caption = caption
        End Sub

        Public Property Caption As String
            Get
                Return _Caption
            End Get
            Set(value As String)
                _Caption = If(value, String.Empty)
                Changed()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _Expanded
            End Get
            Set(value As Boolean)
                _Expanded = value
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

        Public Property ControlContainer As NavBarGroupControlContainer
            Get
                Return _ControlContainer
            End Get
            Set(value As NavBarGroupControlContainer)
                _ControlContainer = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If NavBar IsNot Nothing Then NavBar.Arrange()
        End Sub
    End Class

    Public Enum NavBarGroupStyle
        [Default]
        ControlContainer
    End Enum

    Public Class NavBarGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of NavBarGroup)

        Private ReadOnly _NavBar As NavBarControl

        Friend Sub New(navBar As NavBarControl)
            _NavBar = navBar
        End Sub

        Public Sub AddRange(groups As NavBarGroup())
            For Each g As NavBarGroup In groups
                Add(g)
            Next
        End Sub

        ''' <summary>
        ''' Only insertion is handled: removing a group from this collection doesn't rearrange the
        ''' bar, and its control container stays among the bar's controls, unlike DevExpress, which
        ''' takes a removed group off the navigation bar.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            MyBase.InsertItem(index, item)
            item.NavBar = _NavBar
            _NavBar.Arrange()
        End Sub
    End Class

    ''' <summary>The navigation bar: its groups one under another; a click on a header opens or closes the group.</summary>
    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _Headers As New List(Of Button)
        Private _InitCount As Integer

        Public ReadOnly Property Groups As NavBarGroupCollection

        Public Sub New()
            Groups = New NavBarGroupCollection(Me)
            AutoScroll = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _InitCount += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _InitCount > 0 Then _InitCount -= 1
            Arrange()
        End Sub

        ''' <summary>Stacks a header button and, when expanded, the container of each visible group.</summary>
        Friend Sub Arrange()
            If _InitCount > 0 Then Return
            SuspendLayout()
            For Each b As Button In _Headers
                Controls.Remove(b)
                b.Dispose()
            Next
            _Headers.Clear()
            Dim ordered As New List(Of Control)
            For Each g As NavBarGroup In Groups
                If Not g.Visible Then Continue For
                Dim group As NavBarGroup = g
                Dim header As New Button() With {.Text = g.Caption, .Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft, .FlatStyle = FlatStyle.Flat}
                AddHandler header.Click, Sub(s, e) group.Expanded = Not group.Expanded
                _Headers.Add(header)
                ordered.Add(header)
                If g.ControlContainer IsNot Nothing Then
                    g.ControlContainer.Dock = DockStyle.Top
                    g.ControlContainer.Height = Math.Max(g.GroupClientHeight, g.ControlContainer.Height)
                    g.ControlContainer.Visible = g.Expanded
                    ordered.Add(g.ControlContainer)
                End If
            Next
            For Each c As Control In ordered
                If c.Parent IsNot Me Then Controls.Add(c)
            Next
            ' Docked to the top in reverse order, so the first group ends up at the top.
            For i As Integer = ordered.Count - 1 To 0 Step -1
                ordered(i).SendToBack()
            Next
            ResumeLayout()
        End Sub
    End Class

End Namespace
