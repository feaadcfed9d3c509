' Shows the ShortCode field and its label on each detail row only when that row's ShortCode value
' is non-empty, and hides both otherwise.
Imports DevExpress.XtraReports.UI

Partial Public Class AWBLaser_DXB_24000

    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub Detail_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
        ' A Nothing column value counts as empty. Both branches set Visible explicitly, so a row
        ' without a code does not keep the visibility left by an earlier row.
        If Not String.IsNullOrEmpty(If(GetCurrentColumnValue("ShortCode") IsNot Nothing, GetCurrentColumnValue("ShortCode").ToString(), String.Empty)) Then
            Me.FieldShortCode.Visible = True
            Me.Text106.Visible = True
        Else
            Me.FieldShortCode.Visible = False
            Me.Text106.Visible = False
        End If
    End Sub

End Class
