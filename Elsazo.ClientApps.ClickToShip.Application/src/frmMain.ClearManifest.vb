' Handles the shipment log's clear-manifest ribbon button. After the user confirms, it resolves
' the selected period into a date range, deletes the shipped waybill records in that range through
' WaybillService, and binds the returned records, converted to views, to the shipment log grid.
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEnums
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.DataPackages
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ViewPackages
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.ResultPackages
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Services
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Imports ClickToShipDBs
Imports Z.ExtensionMethods
Imports Elsazo.ClientApps.ClickToShip.Lib.Helpers
Imports ClickToShipLib = Elsazo.ClientApps.ClickToShip.Lib
Imports ClickToShipApp = Elsazo.ClientApps.ClickToShip.Application

Partial Public Class frmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Variables "

#End Region


#Region " Events "


    Private Sub bbiShipmentLogClearManifest_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShipmentLogClearManifest.ItemClick

        ' The default button is Button2 (No), so pressing Enter on the prompt cancels rather than
        ' deletes.
        If MessageBox.Show(Me, ResourcesHelper.DeletetionConfirmationMessage, ResourcesHelper.ClickToShipMessage, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub


        Dim Result As List(Of WaybillRecordView) = Nothing
        Dim FromDate As Date = Date.MinValue.Date
        Dim ToDate As Date = Date.MinValue.Date
        Dim ShipmentLogSearchFieldPeriod As ShipmentLogSearchFieldPeriod

        If beiShipmentLogPeriod.EditValue Is Nothing Then Exit Sub
        ' The period is matched case-insensitively by its display text; if no entry matches, Find
        ' returns Nothing and the next check stops the handler.
        ShipmentLogSearchFieldPeriod = _ShipmentLogPeriodFields.Find(Function(Record) Record.Text.ToUpper = beiShipmentLogPeriod.EditValue.ToString.ToUpper)

        If ShipmentLogSearchFieldPeriod Is Nothing Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        If ShipmentLogSearchFieldPeriod.IsCustom = True Then
            ' A custom period needs both date editors filled; otherwise nothing is deleted.
            If beiShipmentLogPeriodToDate.EditValue Is Nothing OrElse beiShipmentLogPeriodFromDate.EditValue Is Nothing Then Exit Sub
            FromDate = Convert.ToDateTime(beiShipmentLogPeriodFromDate.EditValue)
            ToDate = Convert.ToDateTime(beiShipmentLogPeriodToDate.EditValue)
        Else
            ' Goes back Value+1 days from midnight today; for example, Value 7 on the 10th gives
            ' midnight on the 2nd, through the current moment.
            FromDate = Now.Date.AddDays((ShipmentLogSearchFieldPeriod.Value * (-1)) + (-1))
            ToDate = Now
        End If

        ' The grid shows the records returned by the delete call, not a fresh search.
        Result = WaybillService.DeleteByDateRangeShippedWaybillRecords(FromDate, ToDate).ConvertAll(AddressOf Helpers.ConvertToWaybillRecordView)

        Cursor.Current = Cursors.Default

        ' Resets the main view before binding so the result list appears in the shipment log
        ' layout.
        grdShipmentLog.MainView = grdvShipmentLog
        grdShipmentLog.DataSource = Result
        grdShipmentLog.RefreshDataSource()
    End Sub


#End Region

End Class
