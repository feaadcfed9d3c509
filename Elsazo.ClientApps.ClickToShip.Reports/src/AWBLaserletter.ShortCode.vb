' Shows FieldShortCode and Text106 before each detail row prints only when that row's ShortCode
' column has text.
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI

Partial Public Class AWBLaserletter
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub Detail_BeforePrint(sender As Object, e As PrintEventArgs) Handles Detail.BeforePrint
        ' A missing column value becomes an empty string, so both missing and empty values hide
        ' the two controls.
        Dim shortCode As String = If(Me.GetCurrentColumnValue("ShortCode") Is Nothing, String.Empty, Me.GetCurrentColumnValue("ShortCode").ToString())
        If Not String.IsNullOrEmpty(shortCode) Then
            Me.FieldShortCode.Visible = True
            Me.Text106.Visible = True
        Else
            Me.FieldShortCode.Visible = False
            Me.Text106.Visible = False
        End If
    End Sub
End Class
