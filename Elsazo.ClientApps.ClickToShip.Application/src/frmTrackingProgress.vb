' Tracks a list of requests on the base progress form's background worker and collects the
' responses into TrackingResults for the caller to read after the run. pbMain gets one step per
' request. Each request is reported before it is tracked. The UI-thread handler then steps the bar
' and drops the top row of frmMain's tracking request grid.
Imports System.ComponentModel

Public Class frmTrackingProgress
    Inherits frmBaseProgress

    'Inputs
    Private _TrackingRequests As List(Of [Lib].BusinessEntities.TrackRequestRecord) = Nothing
    'Outputs
    Private _TrackingResults As List(Of [Lib].BusinessEntities.TrackResponseRecord) = Nothing

    Public ReadOnly Property TrackingResults() As List(Of [Lib].BusinessEntities.TrackResponseRecord)
        Get
            Return _TrackingResults
        End Get
    End Property

    Public Sub New(ByVal ParentForm As System.Windows.Forms.Form, ByVal TrackingRequests As List(Of [Lib].BusinessEntities.TrackRequestRecord))
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _TrackingRequests = TrackingRequests

        _TrackingResults = New List(Of [Lib].BusinessEntities.TrackResponseRecord)

        pbMain.Maximum = TrackingRequests.Count
        pbMain.Step = 1

        pbMain.Maximum = TrackingRequests.Count
        pbMain.Step = 1


    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            _TrackingResults = New List(Of [Lib].BusinessEntities.TrackResponseRecord)

            For Each TrackingRequest In _TrackingRequests

                _ProgressStatement = String.Format("Tracking request ({0})", TrackingRequest.Parameters)
                ' This handler ignores the percent value of 0. Each call gives exactly one
                ' PerformStep and one grid row deletion.
                bgMain.ReportProgress(0, TrackingRequest.Parameters)

                Dim TrackResponseRecords = [Lib].Services.WaybillService.Track(TrackingRequest)

                ' A Nothing or empty response adds nothing, so one request can add zero records or
                ' several.
                If TrackResponseRecords IsNot Nothing AndAlso TrackResponseRecords.Count > 0 Then
                    _TrackingResults.AddRange(TrackResponseRecords)
                End If

            Next

            ' When this setting is on, only the first record for each WaybillNo is kept. GroupBy
            ' keeps the order in which groups and records first appear. For example, records A1,
            ' B1, A2 for waybills A, B, A reduce to A1, B1.
            If [Lib].Services.SettingsService.GetSettings.GetLastTrackingUpdate Then

                Dim tmpResults As New List(Of [Lib].BusinessEntities.TrackResponseRecord)

                Dim GroupedByWaybillNo = _TrackingResults.GroupBy(Function(Record) Record.WaybillNo)
                For cRecord As Integer = 0 To GroupedByWaybillNo.Count - 1
                    Dim cres = GroupedByWaybillNo(cRecord).ToList
                    If cres IsNot Nothing AndAlso cres.Count > 0 Then
                        tmpResults.Add(cres(0))
                    End If
                Next

                _TrackingResults = tmpResults

            End If


            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        pbMain.PerformStep()
        ' Runs on the UI thread once per report. It removes the top row each time, so the grid
        ' shrinks by one row for each request processed.
        frmMain.grdvTrackingRequests.DeleteRow(0)
        frmMain.grdvTrackingRequests.RefreshData()

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub

End Class
