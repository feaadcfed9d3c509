' Stands in for DevExpress Utils: the appearance, format and menu helpers the forms set, as plain WinForms values.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum Trimming
        [Default]
        None
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum ToolTipIconType
        None
    End Enum

    ''' <summary>How a value is turned into text: a .NET format string applied by FormatType.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType = FormatType.None
        Public Property FormatString As String = String.Empty

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
            If FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(FormatString) AndAlso TypeOf value Is IFormattable Then
                Try
                    ' The format string goes straight to IFormattable.ToString with the current
                    ' culture, so only a plain specifier such as "n2" works as meant here.
                    ' DevExpress also accepts the composite form "{0:n2}", but this stub does not
                    ' unwrap it and passes the braces through as a custom format. A format that
                    ' throws FormatException falls back to the value's own ToString.
                    Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
                Catch ex As FormatException
                End Try
            End If
            Return value.ToString()
        End Function
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
        Public Property Trimming As Trimming = Trimming.Default
        Public Property WordWrap As WordWrap = WordWrap.Default

        Friend Function ToContentAlignment() As DataGridViewContentAlignment
            Select Case HAlignment
                Case HorzAlignment.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case HorzAlignment.Far : Return DataGridViewContentAlignment.MiddleRight
                Case HorzAlignment.Near : Return DataGridViewContentAlignment.MiddleLeft
            End Select
            Return DataGridViewContentAlignment.NotSet
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    ''' <summary>Colours, font and text layout of one part of a control; only the values set are applied.</summary>
    Public Class AppearanceObject
        Private _Font As Font
        Private _ForeColor As Color = Color.Empty
        Private _BackColor As Color = Color.Empty

        Public ReadOnly Property Options As New AppearanceOptions()
        Public ReadOnly Property TextOptions As New TextOptions()
        Public Property Image As Image
        Public Property GradientMode As Drawing2D.LinearGradientMode

        Public Property Font As Font
            Get
                Return _Font
            End Get
            Set(value As Font)
                _Font = value
                Options.UseFont = value IsNot Nothing
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _ForeColor
            End Get
            Set(value As Color)
                _ForeColor = value
                Options.UseForeColor = Not value.IsEmpty
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _BackColor
            End Get
            Set(value As Color)
                _BackColor = value
                Options.UseBackColor = Not value.IsEmpty
            End Set
        End Property

        ''' <summary>Copies the values this appearance sets onto a grid cell style.</summary>
        Friend Sub ApplyTo(style As DataGridViewCellStyle)
            If Options.UseFont AndAlso _Font IsNot Nothing Then style.Font = _Font
            If Options.UseForeColor AndAlso Not _ForeColor.IsEmpty Then style.ForeColor = _ForeColor : style.SelectionForeColor = _ForeColor
            If Options.UseBackColor AndAlso Not _BackColor.IsEmpty Then style.BackColor = _BackColor
            If Options.UseTextOptions Then
                Dim a As DataGridViewContentAlignment = TextOptions.ToContentAlignment()
                If a <> DataGridViewContentAlignment.NotSet Then style.Alignment = a
                If TextOptions.WordWrap = WordWrap.Wrap Then style.WrapMode = DataGridViewTriState.True
            End If
        End Sub

        ''' <summary>Copies the values this appearance sets onto a control.</summary>
        Friend Sub ApplyTo(ctl As Control)
            If ctl Is Nothing Then Return
            If Options.UseFont AndAlso _Font IsNot Nothing Then ctl.Font = _Font
            If Options.UseForeColor AndAlso Not _ForeColor.IsEmpty Then ctl.ForeColor = _ForeColor
            If Options.UseBackColor AndAlso Not _BackColor.IsEmpty Then ctl.BackColor = _BackColor
        End Sub
    End Class

    ''' <summary>Mouse arguments that a handler can mark handled so the control skips its own reaction.</summary>
    Public Class DXMouseEventArgs
        Inherits MouseEventArgs

        Public Property Handled As Boolean

        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer)
            MyBase.New(button, clicks, x, y, delta)
        End Sub

        Public Shared Function GetMouseArgs(e As MouseEventArgs) As DXMouseEventArgs
            Dim dx As DXMouseEventArgs = TryCast(e, DXMouseEventArgs)
            If dx IsNot Nothing Then Return dx
            Return New DXMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        End Function
    End Class

End Namespace

Namespace DevExpress.Utils.Menu

    ''' <summary>One entry of a pop-up menu; Click runs the handler given to the constructor.</summary>
    Public Class DXMenuItem
        Public Property Caption As String
        Public Property Tag As Object
        Public Property BeginGroup As Boolean
        Public Property Enabled As Boolean = True
        Public Event Click As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(caption As String, click As EventHandler)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub

        Friend Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class DXMenuItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DXMenuItem)
    End Class

    ''' <summary>A pop-up menu of DXMenuItems shown as a ContextMenuStrip.</summary>
    Public Class DXPopupMenu
        Inherits DXMenuItem

        Public ReadOnly Property Items As New DXMenuItemCollection()

        Friend Function BuildStrip() As ContextMenuStrip
            Dim strip As New ContextMenuStrip()
            For Each item As DXMenuItem In Items
                If item.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator())
                Dim menuItem As DXMenuItem = item
                strip.Items.Add(New ToolStripMenuItem(item.Caption, Nothing, Sub(s, e) menuItem.PerformClick()) With {.Enabled = item.Enabled})
            Next
            Return strip
        End Function

        ''' <summary>Shows the menu at a point of the given control.</summary>
        Friend Sub ShowPopup(control As Control, pt As Point)
            Dim strip As ContextMenuStrip = BuildStrip()
            AddHandler strip.Closed, Sub(s, e) strip.BeginInvoke(New MethodInvoker(AddressOf strip.Dispose))
            strip.Show(control, pt)
        End Sub
    End Class

End Namespace
