' Applies the user's city corrections to waybills and saves each waybill while a progress bar
' advances, then optionally stores the corrections in the city directory. The constructor sizes
' the bar from the caller's waybill count. DoWork reports once per waybill, plus once before the
' directory save, and ProgressChanged turns each report into one bar step. An error stops all
' further work and is handed back through e.Result.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities

Public Class frmSaveCorrectedCitiesProgress
    Inherits Application.frmBaseProgress

#Region " Declarations "

    Private _Cities As List(Of CityCorrectionRecordView) = Nothing
    Private _InCorrectWaybills As Integer = 0
    Private _AddToDirectory As Boolean = False

    ''' <summary>
    ''' Filled in DoWork with one converted entry for each city whose waybills all saved.
    ''' </summary>
    Private _CitiesToSave As List(Of CityCorrection) = Nothing

#End Region

#Region " Constructors "

    Public Sub New(ByVal ParentForm As Form, ByVal Cities As List(Of CityCorrectionRecordView), ByVal InCorrectWaybills As Integer, ByVal AddToDirectory As Boolean)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _Cities = Cities
        _InCorrectWaybills = InCorrectWaybills
        _AddToDirectory = AddToDirectory

        _CitiesToSave = New List(Of CityCorrection)

        ' Reserves one extra step for the directory save. With 3 waybills and AddToDirectory set,
        ' Maximum becomes 4: three waybill steps plus the one reported just before
        ' CityCorrectionService.Save.
        If _AddToDirectory = True Then
            _InCorrectWaybills += 1
        End If

        pbMain.Maximum = _InCorrectWaybills
        pbMain.Step = 1
    End Sub

#End Region

#Region " Background worker processes "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            For Each City As CityCorrectionRecordView In _Cities
                'Loop through all the waybills and update the row
                For WaybillIdx As Integer = 0 To City.Waybills.Count - 1
                    Dim Waybill As WaybillRecord = City.Waybills(WaybillIdx)
                    Waybill.Rcpt_City = City.ValidCityName
                    ' Set before ReportProgress so that it already names this waybill when the
                    ' progress handler runs.
                    _ProgressStatement = String.Format("Saving waybill ({0})", Waybill.Waybill_No)
                    bgMain.ReportProgress(0, Waybill)


                    ' A failure here aborts the rest. Waybills saved earlier stay saved, this city
                    ' is never added to _CitiesToSave, and the directory save is skipped.
                    Dim Response As FunctionResponse = WaybillService.SaveWaybillRecord(Waybill, True, False, False, False)
                    If Response.HasErrors = True Then
                        Throw New Exception(ResourcesHelper.GetErrorMessages(Response.ErrorCodes))
                    End If
                Next

                'Convert from CityCorrectionRecordView to CityCorrection
                _CitiesToSave.Add(Helpers.ConvertToCityCorrectionRecord(City))
            Next

            'Save the city corrections to the directory
            If _AddToDirectory = True Then
                bgMain.ReportProgress(0, Nothing)

                CityCorrectionService.Save(_CitiesToSave)
            End If

            e.Result = Nothing

        Catch ex As Exception
            e.Result = ex

        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
        ' Each report moves the bar by Step, which is 1, whatever percentage was passed.
        ' PerformStep does not go past Maximum, so a count larger than the real number of reports
        ' leaves the bar short of full.
        pbMain.PerformStep()
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

#End Region

End Class
