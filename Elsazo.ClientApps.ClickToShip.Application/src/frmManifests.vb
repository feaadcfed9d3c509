' Shows all manifest records in a grid and previews a printable report for the selected one.
' Records are loaded once when the form opens and back the grid; the print button passes the grid
' view's focused record to the waybill service.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraReports.UI

Public Class frmManifests

#Region " Class Level Objects "


    ''' <summary>
    ''' Grid data source; stays Nothing until the form loads.
    ''' </summary>
    Private _Manifests As List(Of ManifestRecord) = Nothing

#End Region

#Region " Form Events "

    Private Sub frmManifests_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _Manifests = Elsazo.ClientApps.ClickToShip.Lib.Services.ManifestingService.GetAll()

        grdManifests.DataSource = _Manifests
        grdManifests.RefreshDataSource()

    End Sub

    Private Sub bbiPrint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrint.ItemClick

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Rows are ManifestRecord because the grid is bound to _Manifests.
        Dim selectedRow As ManifestRecord = grdvManifests.GetFocusedRow()

        If selectedRow Is Nothing Then Return

        Dim rpt As XtraReport
        rpt = WaybillService.GetManifestReport(selectedRow)
        rpt.ShowPreviewDialog()
        ' The preview is modal, so the report is disposed only after the user closes it.
        rpt.Dispose()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub bbiCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCancel.ItemClick
        Me.Close()
    End Sub

#End Region

End Class
