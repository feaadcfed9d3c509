' Applies the same set of field changes to a list of waybills and saves each one on the
' BackgroundWorker thread, stepping the bar once per waybill. Each BulkUpdateFieldRecordView names
' a WaybillRecord property by FieldName and supplies the value written through reflection. The
' first failure ends the loop and is handed back in e.Result, and waybills before it have already
' been through SaveWaybillRecord.
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmBulkUpdateProgress
    Inherits frmBaseProgress

    Private _WaybillRecords As List(Of WaybillRecord) = Nothing
    Private _BulkUpdateRecords As List(Of BulkUpdateFieldRecordView) = Nothing

    Public Sub New(ParentForm As Form, _
                   WaybillRecords As List(Of WaybillRecord), _
                   BulkUpdateRecords As List(Of BulkUpdateFieldRecordView))

        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._WaybillRecords = WaybillRecords
        Me._BulkUpdateRecords = BulkUpdateRecords

        Me.pbMain.Maximum = WaybillRecords.Count
        Me.pbMain.Step = 1

    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            For i = 0 To Me._WaybillRecords.Count - 1
                Dim WaybillRecord As WaybillRecord = Me._WaybillRecords(i)

                Me._ProgressStatement = String.Format(Me._ProgressText, WaybillRecord.Waybill_No)
                ' Reported before the fields are applied, so the bar steps at the start of each
                ' waybill; with 10 waybills the tenth step comes just before the last save.
                Me.bgMain.ReportProgress(0, WaybillRecord.Waybill_No)

                For Each Rec As BulkUpdateFieldRecordView In Me._BulkUpdateRecords
                    ' GetProperty returns Nothing for a name that is not a public property, and
                    ' SetValue then throws; the value must also be assignable to the property
                    ' type. Either failure ends the whole run through the outer Catch.
                    WaybillRecord.GetType().GetProperty(Rec.FieldName).SetValue(WaybillRecord, Rec.Value, Nothing)
                Next


                '---- reset status to zero so that Shpt_Status History tracking doesn't track it as modified  -----
                '---- and existing value is used in SaveWaybillRecord() function for update                   -----
                WaybillRecord.Shpt_Status = [Lib].Enums.WaybillStatus.New

                Dim Res As FunctionResponse = WaybillService.SaveWaybillRecord(WaybillRecord, True, False, _
                                                                               False, False)


                ' A save with errors becomes an exception carrying the resource messages for its
                ' error codes, so it leaves the loop like any other failure.
                If Res.HasErrors Then
                    Throw (New System.Exception(ResourcesHelper.GetErrorMessages(Res.ErrorCodes)))
                End If
            Next

            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
        Me.pbMain.PerformStep()
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub


End Class
