' Stands in for DevExpress XtraReports document creation: lays a report's bands out on pages and evaluates calculated fields.
Namespace DevExpress.XtraReports.UI

    ''' <summary>A printed control: the snapshot of the control for one row, at its place on the page.</summary>
    Friend Class ControlBrick
        Inherits XtraPrinting.VisualBrick

        Private ReadOnly _Control As XRControl

        Friend Sub New(control As XRControl, rect As RectangleF)
            _Control = control
            Me.Rect = rect
        End Sub

        Friend Overrides Sub Draw(g As Graphics)
            _Control.Draw(g, Bounds(g))
        End Sub
    End Class

    ''' <summary>
    ''' Builds a report's pages: the report header once, the detail band and the detail reports once per row, a new page
    ''' when a band no longer fits above the page footer, and on every page the footer and the
    ''' margin bands. A control that grows (CanGrow) pushes the controls below it down.
    ''' </summary>
    Friend Class ReportLayout
        Private ReadOnly _Report As XtraReport
        Private ReadOnly _Graphics As Graphics
        Private ReadOnly _Bottom As Single
        Private _Page As XtraPrinting.Page
        Private _Y As Single
        Private _PageRow As Object

        Private Sub New(report As XtraReport, g As Graphics)
            _Report = report
            _Graphics = g
            Dim footer = FindBand(Of PageFooterBand)()
            _Bottom = report.PageHeight - report.Margins.Bottom - If(footer IsNot Nothing AndAlso footer.Visible, footer.HeightF, 0)
        End Sub

        Friend Shared Sub Build(report As XtraReport)
            report.Pages.Clear()
            ' Text is measured on a 100 dpi surface, where a pixel is a hundredth of an inch.
            Using surface As New Bitmap(1, 1)
                surface.SetResolution(100, 100)
                Dim g = Graphics.FromImage(surface)
                Dim layout As New ReportLayout(report, g)
                Dim rows = report.DataRows()
                report.CurrentRow = If(rows.Count > 0, rows(0), Nothing)
                layout.Place(layout.FindBand(Of ReportHeaderBand)())
                For Each row In rows
                    report.CurrentRow = row
                    layout.Place(layout.FindBand(Of DetailBand)())
                    For Each detailReport In report.Bands.OfType(Of DetailReportBand)
                        layout.PlaceDetailReport(detailReport)
                    Next
                Next
                If layout._Page Is Nothing Then layout.NewPage()
                layout.FinishPage()
                g.Dispose()
            End Using
        End Sub

        ''' <summary>A detail report's header, then its detail band once for each item of its list.</summary>
        Private Sub PlaceDetailReport(detailReport As DetailReportBand)
            Dim items = TryCast(_Report.GetCurrentColumnValue(detailReport.DataMember), IEnumerable)
            Place(detailReport.Bands.OfType(Of ReportHeaderBand).FirstOrDefault())
            For Each item In If(items, New Object() {})
                _Report.DetailRows(detailReport.DataMember) = item
                Place(detailReport.Bands.OfType(Of DetailBand).FirstOrDefault())
            Next
            _Report.DetailRows.Remove(detailReport.DataMember)
        End Sub

        Private Function FindBand(Of T As Band)() As T
            Return _Report.Bands.OfType(Of T).FirstOrDefault()
        End Function

        Private Sub Place(band As Band)
            If band Is Nothing Then Return
            Dim height As Single
            Dim bricks = LayoutBand(band, height)
            If bricks Is Nothing Then Return
            If _Page Is Nothing Then
                NewPage()
            ElseIf _Y > _Report.Margins.Top AndAlso _Y + height > _Bottom Then
                ' The page's footer shows the last row printed on that page.
                Dim row = _Report.CurrentRow
                _Report.CurrentRow = _PageRow
                FinishPage()
                _Report.CurrentRow = row
                NewPage()
            End If
            Add(bricks, _Y, height)
            _Y += height
            _PageRow = _Report.CurrentRow
        End Sub

        Private Sub NewPage()
            _Page = New XtraPrinting.Page(_Report.PrintingSystem, _Report.PageWidth, _Report.PageHeight)
            _Report.Pages.Add(_Page)
            _Y = _Report.Margins.Top
        End Sub

        Private Sub FinishPage()
            Dim height As Single
            For Each band As Band In {FindBand(Of TopMarginBand)(), FindBand(Of PageFooterBand)(), FindBand(Of BottomMarginBand)()}
                If band Is Nothing Then Continue For
                Dim bricks = LayoutBand(band, height)
                If bricks Is Nothing Then Continue For
                If TypeOf band Is TopMarginBand Then
                    Add(bricks, 0, _Report.Margins.Top)
                ElseIf TypeOf band Is PageFooterBand Then
                    Add(bricks, _Bottom, height)
                Else
                    Add(bricks, _Report.PageHeight - _Report.Margins.Bottom, _Report.Margins.Bottom)
                End If
            Next
        End Sub

        Private Sub Add(bricks As List(Of XtraPrinting.VisualBrick), y As Single, height As Single)
            Dim area As New RectangleF(_Report.Margins.Left, y, _Report.PageWidth - _Report.Margins.Left - _Report.Margins.Right, height)
            For Each brick In bricks
                brick.Area = area
                _Page.Bricks.Add(brick)
            Next
        End Sub

        ''' <summary>
        ''' Prints a band for the current row: bindings, BeforePrint of the band and of each control,
        ''' growth. Returns the bricks (Nothing when the band is cancelled or hidden) and the height.
        ''' </summary>
        Private Function LayoutBand(band As Band, ByRef height As Single) As List(Of XtraPrinting.VisualBrick)
            If Not band.OnBeforePrint() Then Return Nothing
            For Each control In band.Controls
                For Each binding In control.DataBindings
                    Dim value = _Report.GetCurrentColumnValue(binding.DataMember)
                    Dim text = If(String.IsNullOrEmpty(binding.FormatString), Convert.ToString(value), String.Format(binding.FormatString, value))
                    CallByName(control, binding.PropertyName, CallType.Let, text)
                Next
            Next

            height = band.HeightF
            Dim placed As New Dictionary(Of XRControl, XtraPrinting.VisualBrick)
            ' A control that grows pushes down the controls below it that share its horizontal span.
            Dim grown As New List(Of RectangleF) ' the grown control's design rectangle, with Height as the shift below it
            For Each control In band.Controls.OrderBy(Function(c) c.LocationFloat.Y)
                If Not control.OnBeforePrint() Then Continue For
                Dim snapshot = control.Snapshot(band)
                Dim left = control.LocationFloat.X
                Dim right = left + control.SizeF.Width
                Dim top = control.LocationFloat.Y
                Dim shift = grown.Where(Function(g) g.Y <= top AndAlso g.Left < right AndAlso g.Right > left).Select(Function(g) g.Height).DefaultIfEmpty(0).Max()
                Dim controlHeight = control.SizeF.Height
                If control.CanGrow Then controlHeight = Math.Max(controlHeight, snapshot.ContentHeight(_Graphics))
                If controlHeight > control.SizeF.Height Then grown.Add(New RectangleF(left, top + control.SizeF.Height, control.SizeF.Width, shift + controlHeight - control.SizeF.Height))
                Dim brick As New ControlBrick(snapshot, New RectangleF(left, top + shift, control.SizeF.Width, controlHeight))
                placed(control) = brick
                height = Math.Max(height, brick.Rect.Bottom)
            Next

            ' The first control of a band lies on top of the ones after it, so it is drawn last.
            Dim bricks As New List(Of XtraPrinting.VisualBrick)
            For i = band.Controls.Count - 1 To 0 Step -1
                If placed.ContainsKey(band.Controls(i)) Then bricks.Add(placed(band.Controls(i)))
            Next
            Return bricks
        End Function
    End Class

    ''' <summary>
    ''' Evaluates a calculated field's expression: [Column] values, 'text' and numbers, the functions
    ''' Iif, Len and Substring, + and -, and the comparisons = &lt;&gt; &lt; &lt;= &gt; &gt;=. A value
    ''' that reads as a number compares as one.
    ''' </summary>
    Friend Class ReportExpression
        Private ReadOnly _Tokens As List(Of String)
        Private ReadOnly _Column As Func(Of String, Object)
        Private _Position As Integer

        Friend Sub New(expression As String, column As Func(Of String, Object))
            _Tokens = Text.RegularExpressions.Regex.Matches(expression, "\[[^\]]*\]|'(?:[^']|'')*'|\d+(?:\.\d+)?|\w+|<=|>=|<>|[-+=<>(),]").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value).ToList()
            _Column = column
        End Sub

        Friend Function Evaluate() As Object
            Return Comparison()
        End Function

        Private Function Peek() As String
            Return If(_Position < _Tokens.Count, _Tokens(_Position), String.Empty)
        End Function

        Private Function [Next]() As String
            _Position += 1
            Return _Tokens(_Position - 1)
        End Function

        Private Function Comparison() As Object
            Dim left = Sum()
            Dim op = Peek()
            If op <> "=" AndAlso op <> "<>" AndAlso op <> "<" AndAlso op <> "<=" AndAlso op <> ">" AndAlso op <> ">=" Then Return left
            [Next]()
            Dim order = Compare(left, Sum())
            Select Case op
                Case "=" : Return order = 0
                Case "<>" : Return order <> 0
                Case "<" : Return order < 0
                Case "<=" : Return order <= 0
                Case ">" : Return order > 0
                Case Else : Return order >= 0
            End Select
        End Function

        Private Function Sum() As Object
            Dim value = Primary()
            While Peek() = "+" OrElse Peek() = "-"
                Dim op = [Next]()
                Dim right = Primary()
                Dim a, b As Double
                If AsNumber(value, a) AndAlso AsNumber(right, b) Then
                    value = If(op = "+", a + b, a - b)
                Else
                    value = Convert.ToString(value) & Convert.ToString(right)
                End If
            End While
            Return value
        End Function

        Private Function Primary() As Object
            Dim token = [Next]()
            If token = "(" Then
                Dim inner = Comparison()
                [Next]()
                Return inner
            End If
            If token.StartsWith("[") Then Return _Column(token.Substring(1, token.Length - 2))
            If token.StartsWith("'") Then Return token.Substring(1, token.Length - 2).Replace("''", "'")
            If Char.IsDigit(token(0)) Then Return Double.Parse(token, Globalization.CultureInfo.InvariantCulture)

            ' A function: its arguments, then the call.
            Dim args As New List(Of Object)
            [Next]()
            Do While Peek() <> ")"
                args.Add(Comparison())
                If Peek() = "," Then [Next]()
            Loop
            [Next]()
            Select Case token.ToUpperInvariant()
                Case "IIF"
                    Return If(Convert.ToBoolean(args(0)), args(1), args(2))
                Case "LEN"
                    Return Convert.ToString(args(0)).Length
                Case "SUBSTRING"
                    ' Both Iif branches are evaluated, so a start or length out of range gives the part that exists.
                    Dim s = Convert.ToString(args(0))
                    Dim start = Math.Max(0, Math.Min(s.Length, Convert.ToInt32(args(1))))
                    Return s.Substring(start, Math.Max(0, Math.Min(s.Length - start, Convert.ToInt32(args(2)))))
            End Select
            Throw New NotSupportedException("Function " & token)
        End Function

        Private Shared Function AsNumber(value As Object, ByRef number As Double) As Boolean
            If TypeOf value Is String Then Return Double.TryParse(DirectCast(value, String), number)
            If value Is Nothing OrElse TypeOf value Is Boolean OrElse Not TypeOf value Is IConvertible Then Return False
            Return Double.TryParse(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number)
        End Function

        Private Shared Function Compare(a As Object, b As Object) As Integer
            Dim x, y As Double
            If AsNumber(a, x) AndAlso AsNumber(b, y) Then Return x.CompareTo(y)
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.Ordinal)
        End Function
    End Class

End Namespace
