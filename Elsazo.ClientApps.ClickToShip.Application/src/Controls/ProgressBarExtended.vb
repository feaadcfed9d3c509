' Paints a progress bar by hand (UserPaint) so the fill uses ForeColor. It draws the system track
' when visual styles allow, then fills a rectangle inset by 2 pixels in proportion to Value.
Namespace Controls


    Public Class ProgressBarExtended
        Inherits ProgressBar

        Private brush As SolidBrush = Nothing
        Public Sub New()
            Me.SetStyle(ControlStyles.UserPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' The brush is kept between paints and only made again when ForeColor has changed. The
            ' old one is disposed first.
            If brush Is Nothing OrElse brush.Color <> Me.ForeColor Then
                If brush IsNot Nothing Then brush.Dispose()
                brush = New SolidBrush(Me.ForeColor)
            End If

            Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)

            If ProgressBarRenderer.IsSupported Then
                ProgressBarRenderer.DrawHorizontalBar(e.Graphics, rec)
            End If

            ' Uses floating division, then truncates. For example, with Width 204, Value 50 and
            ' Maximum 100: 204 × 0.5 = 102, minus 4 = 98. Drawn from x = 2, this leaves a 2-pixel
            ' margin on each side.
            rec.Width = CInt(Fix(rec.Width * (Me.Value / Me.Maximum))) - 4
            rec.Height = rec.Height - 4

            e.Graphics.FillRectangle(brush, 2, 2, rec.Width, rec.Height)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso brush IsNot Nothing Then
                brush.Dispose()
                brush = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
