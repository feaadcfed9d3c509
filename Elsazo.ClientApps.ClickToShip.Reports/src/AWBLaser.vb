' Report that, on each detail row, shows FieldShortCode and Text106 only when that row's ShortCode
' column is non-empty.
Partial Public Class AWBLaser
	Inherits DevExpress.XtraReports.UI.XtraReport

	Private Sub Detail_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
		' Null becomes empty, so a missing or blank code hides both controls.
		Dim sShortVal As String = If(GetCurrentColumnValue("ShortCode") Is Nothing, String.Empty, GetCurrentColumnValue("ShortCode").ToString())

		If Not String.IsNullOrEmpty(sShortVal) Then
			FieldShortCode.Visible = True
			Text106.Visible = True
		Else
			FieldShortCode.Visible = False
			Text106.Visible = False
		End If
	End Sub

End Class
