' Stands in for DevExpress XtraReports controls: labels, lines, boxes, pictures, check boxes, rich text and bar codes drawn with System.Drawing.
Namespace DevExpress.Utils

    ''' <summary>A control's location in its band, in hundredths of an inch.</summary>
    Public Structure PointFloat
        Public X As Single
        Public Y As Single

        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

End Namespace

Namespace DevExpress.XtraReports.UI

    Public Enum LineDirection
        Horizontal
        Vertical
        BackSlant
    End Enum

    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseBackColor As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBorderColor As Boolean = True
    End Class

    ''' <summary>Binds a property of a control (Text) to a column of the report's current row.</summary>
    Public Class XRBinding
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property DataSource As Object
        Public ReadOnly Property DataMember As String
        Public ReadOnly Property FormatString As String

        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.New(propertyName, dataSource, dataMember, Nothing)
        End Sub

        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            Me.FormatString = formatString
        End Sub
    End Class

    ''' <summary>
    ''' A rectangle of a band: its back colour and borders. Location and size are in hundredths of an
    ''' inch; the subclasses draw their content inside it.
    ''' </summary>
    Public Class XRControl
        Friend Shared ReadOnly DefaultFont As New Font("Times New Roman", 9.75F)
        Friend _Font As Font

        Public Property Name As String
        Public Property LocationFloat As Utils.PointFloat
        Public Property SizeF As SizeF
        Public Property BackColor As Color = Color.Transparent
        Public Property ForeColor As Color = Color.Black
        Public Property BorderColor As Color = Color.Black
        Public Property Borders As XtraPrinting.BorderSide
        Public Property Text As String = String.Empty
        Public Property TextAlignment As XtraPrinting.TextAlignment
        Public Property CanGrow As Boolean = True
        Public Property Multiline As Boolean
        Public Property Padding As XtraPrinting.PaddingInfo
        Public Property Visible As Boolean = True
        Public ReadOnly Property StylePriority As New StylePriority
        Public ReadOnly Property DataBindings As New List(Of XRBinding)

        ''' <summary>Raised for each printing of the control (each row for a detail band); Cancel skips it.</summary>
        Public Event BeforePrint As Printing.PrintEventHandler

        Public Property Font As Font
            Get
                Return If(_Font, DefaultFont)
            End Get
            Set(value As Font)
                _Font = value
            End Set
        End Property

        Public Property HeightF As Single
            Get
                Return SizeF.Height
            End Get
            Set(value As Single)
                SizeF = New SizeF(SizeF.Width, value)
            End Set
        End Property

        Friend Function OnBeforePrint() As Boolean
            Dim e As New Printing.PrintEventArgs()
            RaiseEvent BeforePrint(Me, e)
            Return Not e.Cancel AndAlso Visible
        End Function

        ''' <summary>A copy holding the values of this printing, so the control can go on to the next row.</summary>
        Friend Function Snapshot(parent As XRControl) As XRControl
            Dim copy = DirectCast(MemberwiseClone(), XRControl)
            If copy._Font Is Nothing Then copy._Font = parent._Font
            Return copy
        End Function

        ''' <summary>The height the content needs at the control's width (CanGrow).</summary>
        Friend Overridable Function ContentHeight(g As Graphics) As Single
            Return SizeF.Height
        End Function

        Friend Sub Draw(g As Graphics, r As RectangleF)
            If BackColor.A > 0 Then
                Using brush As New SolidBrush(BackColor)
                    g.FillRectangle(brush, r)
                End Using
            End If
            DrawContent(g, r)
            XtraPrinting.VisualBrick.DrawBorders(g, r, Borders, BorderColor, 1)
        End Sub

        Friend Overridable Sub DrawContent(g As Graphics, r As RectangleF)
        End Sub

        Friend Sub DrawText(g As Graphics, r As RectangleF, value As String)
            If String.IsNullOrEmpty(value) Then Return
            Using brush As New SolidBrush(ForeColor), format = TextFormat()
                g.DrawString(value, Font, brush, Padding.Deflate(r), format)
            End Using
        End Sub

        ''' <summary>
        ''' The height the text needs. A line that shows in part still prints, so a control needs more
        ''' than its own height only for lines it cannot show at all.
        ''' </summary>
        Friend Function TextHeight(g As Graphics, value As String) As Single
            If String.IsNullOrEmpty(value) Then Return 0
            Dim inner = Padding.Deflate(New RectangleF(PointF.Empty, SizeF))
            Dim needed As Single
            Using format = TextFormat()
                needed = g.MeasureString(value, Font, New SizeF(inner.Width, 100000), format).Height
            End Using
            Dim line = Font.GetHeight(g)
            If needed <= Math.Ceiling(inner.Height / line) * line Then Return SizeF.Height
            Return needed + Padding.Vertical()
        End Function

        Private Function TextFormat() As StringFormat
            ' TopLeft, MiddleRight, BottomCenter, ...: the first word places the text vertically, the
            ' second horizontally (GDI+ has no justified text; it stays at the left).
            Dim name = TextAlignment.ToString()
            Dim format As New StringFormat()
            format.LineAlignment = If(name.StartsWith("Top"), StringAlignment.Near, If(name.StartsWith("Middle"), StringAlignment.Center, StringAlignment.Far))
            format.Alignment = If(name.EndsWith("Center"), StringAlignment.Center, If(name.EndsWith("Right"), StringAlignment.Far, StringAlignment.Near))
            Return format
        End Function
    End Class

    Public Class XRLabel
        Inherits XRControl

        Friend Overrides Function ContentHeight(g As Graphics) As Single
            Return TextHeight(g, Text)
        End Function

        Friend Overrides Sub DrawContent(g As Graphics, r As RectangleF)
            DrawText(g, r, Text)
        End Sub
    End Class

    Public Class XRLine
        Inherits XRControl

        Public Property LineDirection As LineDirection
        Public Property LineWidth As Integer = 1

        Friend Overrides Sub DrawContent(g As Graphics, r As RectangleF)
            Using pen As New Pen(ForeColor, LineWidth)
                Select Case LineDirection
                    Case LineDirection.Vertical
                        g.DrawLine(pen, r.X + r.Width / 2, r.Top, r.X + r.Width / 2, r.Bottom)
                    Case LineDirection.BackSlant
                        g.DrawLine(pen, r.Left, r.Top, r.Right, r.Bottom)
                    Case Else
                        g.DrawLine(pen, r.Left, r.Y + r.Height / 2, r.Right, r.Y + r.Height / 2)
                End Select
            End Using
        End Sub
    End Class

    Public Class XRPictureBox
        Inherits XRControl

        Public Property Image As Image
        Public Property Sizing As XtraPrinting.ImageSizeMode

        Friend Overrides Sub DrawContent(g As Graphics, r As RectangleF)
            If Image Is Nothing Then Return
            If Sizing = XtraPrinting.ImageSizeMode.StretchImage Then
                g.DrawImage(Image, r)
            Else
                ' At its own size from the top left corner, cut off at the control's edges.
                Dim state = g.Save()
                g.SetClip(r)
                g.DrawImage(Image, r.X, r.Y, Image.Width * 100.0F / Image.HorizontalResolution, Image.Height * 100.0F / Image.VerticalResolution)
                g.Restore(state)
            End If
        End Sub
    End Class

    Public Class XRCheckBox
        Inherits XRControl

        Friend Overrides Sub DrawContent(g As Graphics, r As RectangleF)
            ' An unticked box at the left, the text beside it.
            Dim side = Math.Min(r.Height, Font.GetHeight(g))
            Using pen As New Pen(ForeColor, 1)
                g.DrawRectangle(pen, r.X + 1, r.Y + (r.Height - side) / 2, side, side)
            End Using
            DrawText(g, New RectangleF(r.X + side + 4, r.Y, Math.Max(0, r.Width - side - 4), r.Height), Text)
        End Sub
    End Class

    ''' <summary>Rich text, printed as its plain text in the control's font.</summary>
    Public Class XRRichText
        Inherits XRControl
        Implements ISupportInitialize

        Public Property SerializableRtfString As String

        Private Function PlainText() As String
            If SerializableRtfString Is Nothing OrElse Not SerializableRtfString.StartsWith("{\rtf") Then Return SerializableRtfString
            Using box As New RichTextBox()
                box.Rtf = SerializableRtfString
                Return box.Text
            End Using
        End Function

        Friend Overrides Function ContentHeight(g As Graphics) As Single
            Return TextHeight(g, PlainText())
        End Function

        Friend Overrides Sub DrawContent(g As Graphics, r As RectangleF)
            DrawText(g, r, PlainText())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A bar code, printed as its text in the control's font.</summary>
    Public Class XRBarCode
        Inherits XRControl

        Public Property Symbology As XtraPrinting.BarCode.BarCodeGeneratorBase
        Public Property [Module] As Single
        Public Property AutoModule As Boolean
        Public Property Alignment As XtraPrinting.TextAlignment

        Friend Overrides Sub DrawContent(g As Graphics, r As RectangleF)
            DrawText(g, r, Text)
        End Sub
    End Class

End Namespace
