' Duplicates a list of waybill records one by one on a background worker, showing the current
' waybill number and stepping a progress bar for each record. The constructor sizes the bar to the
' list count. Each ReportProgress raised in the loop advances the bar once through
' ProgressChanged.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmDuplicateWaybillsProgress
    Inherits frmBaseProgress

#Region "Declarations"

    Dim _Waybills As List(Of WaybillRecord) = Nothing

#End Region

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form, Waybills As List(Of WaybillRecord))
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Waybills = Waybills

        ' Waybills must not be Nothing, since its Count is read here. An empty list gives a
        ' Maximum of 0, and the loop then reports nothing.
        pbMain.Maximum = _Waybills.Count
        pbMain.Step = 1

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        MyBase.backgroundWorker_DoWork(sender, e)

        Try

            For Each waybill In _Waybills

                ' Progress is reported before duplicating, so the statement names the waybill
                ' being processed. A bar step therefore counts a started record, not a finished
                ' one.
                _ProgressStatement = String.Format(_ProgressText, waybill.Waybill_No)
                bgMain.ReportProgress(0, waybill.Waybill_No)

                Dim functResp = WaybillService.DuplicateWaybillRecord(waybill.ID)

                ' The first service error becomes an exception, which ends the loop, so later
                ' waybills are not attempted and the message reaches Result.
                If functResp.HasErrors Then
                    Throw New Exception(ResourcesHelper.GetErrorMessages(functResp.ErrorCodes))
                End If
            Next

            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        pbMain.PerformStep()

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub
#End Region

End Class
