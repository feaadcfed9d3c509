' Stands in for DevExpress XtraWizard: a wizard of pages with Back, Next/Finish and Cancel buttons.
Namespace DevExpress.XtraWizard

    Public Enum WizardStyle
        Wizard97
        WizardAero
    End Enum

    Public Enum Direction
        Forward
        Backward
    End Enum

    ''' <summary>A page of a wizard: a panel filled with the page's controls.</summary>
    Public Class BaseWizardPage
        Inherits Panel

        Public Property AllowBack As Boolean = True
        Public Property AllowCancel As Boolean = True
        Public Property DescriptionText As String = String.Empty

        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage
    End Class

    Public Class WelcomeWizardPage
        Inherits BaseWizardPage
    End Class

    Public Class CompletionWizardPage
        Inherits BaseWizardPage
    End Class

    Public Class WizardPageChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(page As BaseWizardPage, direction As Direction)
            Me.Page = page
            Me.Direction = direction
        End Sub

        ''' <summary>The page being moved to; a handler may set another.</summary>
        Public Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class

    Public Delegate Sub WizardPageChangingEventHandler(sender As Object, e As WizardPageChangingEventArgs)

    Public Class WizardPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseWizardPage)

        Private ReadOnly _Wizard As WizardControl

        Friend Sub New(wizard As WizardControl)
            _Wizard = wizard
        End Sub

        Public Sub AddRange(pages As BaseWizardPage())
            For Each p As BaseWizardPage In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseWizardPage)
            MyBase.InsertItem(index, item)
            If item.Parent IsNot _Wizard Then _Wizard.Controls.Add(item)
            _Wizard.ShowPage()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim page As BaseWizardPage = Me(index)
            MyBase.RemoveItem(index)
            page.Visible = False
            _Wizard.ShowPage()
        End Sub
    End Class

    ''' <summary>
    ''' A wizard: shows one page at a time under a title; Next and Finish first validate the shown
    ''' page's controls, focused or not (unless the wizard's CausesValidation is off), and stay on a
    ''' page that refuses; then Next asks SelectedPageChanging (which may cancel or redirect the
    ''' move), Finish asks FinishClick and closes the form with OK, Cancel closes it with Cancel.
    ''' </summary>
    Public Class WizardControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _Title As New Label() With {.Dock = DockStyle.Top, .Height = 48, .Padding = New Padding(8, 4, 8, 4), .Font = New Font(SystemFonts.DefaultFont.FontFamily, 11.0F, FontStyle.Bold)}
        Private ReadOnly _Buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(6)}
        Private ReadOnly _Cancel As New Button() With {.AutoSize = True}
        Private ReadOnly _Next As New Button() With {.AutoSize = True}
        Private ReadOnly _Back As New Button() With {.AutoSize = True}
        Private _SelectedPage As BaseWizardPage

        Public ReadOnly Property Pages As WizardPageCollection
        Public Property WizardStyle As WizardStyle

        Public Event SelectedPageChanging As WizardPageChangingEventHandler
        Public Event FinishClick As CancelEventHandler

        Public Sub New()
            Pages = New WizardPageCollection(Me)
            Dock = DockStyle.Fill
            _Buttons.Controls.AddRange(New Control() {_Cancel, _Next, _Back})
            Controls.Add(_Title)
            Controls.Add(_Buttons)
            AddHandler _Next.Click, Sub(s, e) OnNext()
            AddHandler _Back.Click, Sub(s, e) OnBack()
            AddHandler _Cancel.Click, Sub(s, e) OnCancel()
        End Sub

        Public Property SelectedPage As BaseWizardPage
            Get
                Return _SelectedPage
            End Get
            Set(value As BaseWizardPage)
                _SelectedPage = value
                ShowPage()
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is BaseWizardPage Then
                e.Control.Dock = DockStyle.Fill
                e.Control.BringToFront()
                ShowPage()
            End If
        End Sub

        Protected Overrides Sub OnCausesValidationChanged(e As EventArgs)
            MyBase.OnCausesValidationChanged(e)
            _Next.CausesValidation = CausesValidation
            ' Mono validates the page when any control from the clicked button up to the wizard
            ' causes validation: with the buttons' panel out of it, Back and Cancel work while a
            ' page refuses its input, as on .NET.
            _Buttons.CausesValidation = False
            _Back.CausesValidation = False
            _Cancel.CausesValidation = False
        End Sub

        ''' <summary>Shows the selected page (the first page when none is) and the buttons it allows.</summary>
        Friend Sub ShowPage()
            If _SelectedPage Is Nothing OrElse Not Pages.Contains(_SelectedPage) Then _SelectedPage = Pages.FirstOrDefault()
            For Each c As Control In Controls
                If TypeOf c Is BaseWizardPage Then c.Visible = c Is _SelectedPage
            Next
            Dim page As BaseWizardPage = _SelectedPage
            Dim index As Integer = Pages.IndexOf(page)
            Dim isLast As Boolean = index = Pages.Count - 1
            _Title.Text = If(page Is Nothing, Text, page.Text & If(String.IsNullOrEmpty(page.DescriptionText), String.Empty, Environment.NewLine & page.DescriptionText))
            If page IsNot Nothing AndAlso String.IsNullOrEmpty(page.Text) Then _Title.Text = Text
            _Back.Text = "< &Back"
            _Next.Text = If(isLast, "&Finish", "&Next >")
            _Cancel.Text = "Cancel"
            _Back.Enabled = page IsNot Nothing AndAlso index > 0 AndAlso page.AllowBack
            _Next.Enabled = page IsNot Nothing
            _Cancel.Enabled = page Is Nothing OrElse page.AllowCancel
        End Sub

        Private Sub MoveTo(target As BaseWizardPage, direction As Direction)
            Dim e As New WizardPageChangingEventArgs(target, direction)
            RaiseEvent SelectedPageChanging(Me, e)
            If e.Cancel OrElse e.Page Is Nothing Then Return
            _SelectedPage = e.Page
            ShowPage()
        End Sub

        Private Sub OnNext()
            If CausesValidation AndAlso FindForm() IsNot Nothing AndAlso Not ValidateAll(FindForm()) Then Return
            Dim index As Integer = Pages.IndexOf(_SelectedPage)
            If index = Pages.Count - 1 Then
                Dim e As New CancelEventArgs()
                RaiseEvent FinishClick(Me, e)
                If Not e.Cancel Then CloseForm(DialogResult.OK)
                Return
            End If
            If index >= 0 Then MoveTo(Pages(index + 1), Direction.Forward)
        End Sub

        ''' <summary>
        ''' Validates every shown, enabled control under parent that causes validation, as .NET's
        ''' ValidateChildren does (Mono's stops at the first that refuses, which alone got its
        ''' message); False when any refuses.
        ''' </summary>
        Private Shared Function ValidateAll(parent As Control) As Boolean
            Dim valid As Boolean = True
            For Each c As Control In parent.Controls.Cast(Of Control)().ToArray()
                If c.CausesValidation AndAlso c.Visible AndAlso c.Enabled Then
                    Dim e As New CancelEventArgs()
                    Raiser(Of CancelEventArgs)(c, "OnValidating").Invoke(e)
                    If e.Cancel Then valid = False Else Raiser(Of EventArgs)(c, "OnValidated").Invoke(EventArgs.Empty)
                End If
                valid = ValidateAll(c) AndAlso valid
            Next
            Return valid
        End Function

        ''' <summary>The control's protected On... method of that name (its override if any), throwing as its handlers throw.</summary>
        Private Shared Function Raiser(Of T)(c As Control, name As String) As Action(Of T)
            Return CType([Delegate].CreateDelegate(GetType(Action(Of T)), c, GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)), Action(Of T))
        End Function

        Private Sub OnBack()
            Dim index As Integer = Pages.IndexOf(_SelectedPage)
            If index > 0 Then MoveTo(Pages(index - 1), Direction.Backward)
        End Sub

        Private Sub OnCancel()
            CloseForm(DialogResult.Cancel)
        End Sub

        Private Sub CloseForm(result As DialogResult)
            Dim f As Form = FindForm()
            If f Is Nothing Then Return
            ' A modal form closes on its result, as on .NET, without Mono's close validating every page.
            f.DialogResult = result
            If Not f.Modal Then f.Close()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnCausesValidationChanged(EventArgs.Empty)
            ShowPage()
        End Sub
    End Class

End Namespace
