Imports System.Drawing.Printing
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Partial Public Class AWBLaserA5
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Runs before each waybill row prints. A null ShortCode value counts as empty, so both
    ''' controls are hidden.
    ''' </summary>
    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Detail.BeforePrint
        'Hides shortcode if it's empty, prevents label from hiding when printing page footer.
        'The reason being having a band visibility set to false will also hide anything on the page footer.

        If Not String.IsNullOrEmpty(If(GetCurrentColumnValue("ShortCode") IsNot Nothing, GetCurrentColumnValue("ShortCode").ToString, String.Empty)) Then
            FieldShortCode.Visible = True
            Text106.Visible = True
        Else
            ' Both branches set visibility because the same label instances print every row and
            ' would otherwise keep the previous row's state.
            FieldShortCode.Visible = False
            Text106.Visible = False
        End If

    End Sub

End Class
