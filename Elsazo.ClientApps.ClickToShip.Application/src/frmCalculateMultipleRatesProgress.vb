' Calculates a rate for every record in a list on the BackgroundWorker thread and updates the
' records in place. The same list is exposed through RateCalculateRecords so the caller can read
' the results, and the bar steps once per record.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmCalculateMultipleRatesProgress
    Inherits frmBaseProgress

    Private _RateCalculateRecords As List(Of RateCalculateRecord) = Nothing
    ''' <summary>
    ''' Returns the list instance passed to the constructor, not a copy.
    ''' </summary>
    Public ReadOnly Property RateCalculateRecords As List(Of RateCalculateRecord)
        Get
            Return Me._RateCalculateRecords
        End Get
    End Property

    Public Sub New(ParentForm As Form, RateCalculateRecords As List(Of RateCalculateRecord))

        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._RateCalculateRecords = RateCalculateRecords

        Me.pbMain.Maximum = RateCalculateRecords.Count
        Me.pbMain.Step = 1

    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try
            For i = 0 To Me._RateCalculateRecords.Count - 1
                Dim RateCalculateRecord As RateCalculateRecord = Me._RateCalculateRecords(i)
                ' A failed calculation does not stop the run: that record gets Amount 0 and an
                ' empty Currency, and the loop moves on to the next one.
                Try
                    WaybillService.CalculateRate(RateCalculateRecord)
                Catch ex As Exception
                    RateCalculateRecord.Amount = 0
                    RateCalculateRecord.Currency = String.Empty
                End Try

                Me._RateCalculateRecords.RemoveAt(i)
                Me._RateCalculateRecords.Insert(i, RateCalculateRecord)

                Me._ProgressStatement = String.Format(Me._ProgressText, RateCalculateRecord.ProductType)
                ' Reported after the record is done, so with 3 records the third step comes once
                ' the last rate is calculated.
                Me.bgMain.ReportProgress(0, Nothing)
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
