' Prices and then saves each waybill in turn on the base progress form's worker, advancing a
' progress bar by one for each waybill. The constructor sizes the bar to the list count. DoWork
' sets the status text and reports progress before handling each waybill, and ProgressChanged
' steps the bar on the UI thread. The first pricing or save error stops the loop and is returned
' as the exception in e.Result, so waybills earlier in the list stay saved.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Imports DevExpress.XtraEditors

Public Class frmPriceWaybillsProgress
    Inherits frmBaseProgress

#Region "[Private] Variables"

    Private _Waybills As List(Of WaybillRecord) = Nothing

#End Region

#Region "Constructors"

    Public Sub New(ParentForm As Form, Waybills As List(Of WaybillRecord))
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Waybills = Waybills

        ' One step per waybill. With three waybills, Maximum is 3, and three ReportProgress calls
        ' fill the bar.
        pbMain.Maximum = _Waybills.Count
        pbMain.Step = 1

    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Dim lPriceResponse As FunctionResponse = Nothing
        Dim lSaveResponse As FunctionResponse = Nothing

        Try

            For i = 0 To _Waybills.Count - 1

                Dim lWaybill = _Waybills.Item(i)

                _ProgressStatement = String.Format(_ProgressText, lWaybill.Waybill_No)

                bgMain.ReportProgress(0, lWaybill.Waybill_No)

                lPriceResponse = WaybillService.CalculateWaybillsRates(lWaybill)


                If lPriceResponse.HasErrors Then
                    Throw New Exception(ResourcesHelper.GetErrorMessages(lPriceResponse.ErrorCodes))
                End If

                ' Saving happens only after pricing returns no errors, because a pricing error
                ' throws before this line is reached.
                lSaveResponse = WaybillService.SaveWaybillRecord(lWaybill, False, False, False, False)

                If lSaveResponse.HasErrors Then
                    Throw New Exception(ResourcesHelper.GetErrorMessages(lSaveResponse.ErrorCodes))
                End If

            Next

            e.Result = Nothing

        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        pbMain.PerformStep()

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub

#End Region

End Class
