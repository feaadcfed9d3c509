' Before each detail row prints, reads that row's ShortCode value and shows FieldShortCode and
' Text106 only when it is non-empty; a null value or an empty string hides both.
Partial Public Class AWBLaser_AMM_23278
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub Detail_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        Dim SHORTCODE As String = If(GetCurrentColumnValue("ShortCode") IsNot Nothing, GetCurrentColumnValue("ShortCode").ToString(), String.Empty)
        If (Not String.IsNullOrEmpty(SHORTCODE)) Then
            Me.FieldShortCode.Visible = True
            Me.Text106.Visible = True
        Else
            Me.FieldShortCode.Visible = False
            Me.Text106.Visible = False
        End If
    End Sub
End Class
