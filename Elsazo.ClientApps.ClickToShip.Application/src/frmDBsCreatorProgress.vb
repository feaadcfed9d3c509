' Creates the application's eight database files in a fixed order on a background worker and
' advances a progress bar by one step after each. The constructor stores the target folder and
' sizes the bar to eight steps. DoWork calls CreateDB for each DBFileEnum value in turn, then sets
' the shared progress statement and reports progress. ProgressChanged runs on the thread that
' started the worker and performs one bar step per report. A failure stops the sequence, and the
' exception reaches the completion handler through e.Result.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services.DBCreationService

Public Class frmDBsCreatorProgress
    Inherits frmBaseProgress

#Region "Declarations"

    ''' <summary>
    ''' Target folder for every CreateDB call. It is set once by the constructor and then only read
    ''' by DoWork on the worker thread.
    ''' </summary>
    Private _DBFilesPath As String = String.Empty

#End Region

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form, DBFilesPath As String)
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _DBFilesPath = DBFilesPath

        ' Eight matches the eight CreateDB calls in DoWork, so the bar is full exactly when the
        ' last database has been reported; after the third report, for example, Value is 3 of 8.
        pbMain.Maximum = 8
        pbMain.Step = 1

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try

            ' Progress is reported after each CreateDB returns, so the statement names the
            ' database just finished. If one call throws, the later databases are not created and
            ' the bar stays at the count reached so far.
            CreateDB(DBFileEnum.RegionADB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "RegionA")
            ' The percentage argument is 0 because the bar is moved by PerformStep in
            ' ProgressChanged, not by ProgressPercentage.
            bgMain.ReportProgress(0, "RegionA")

            CreateDB(DBFileEnum.RegionBDB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "RegionB")
            bgMain.ReportProgress(0, "RegionB")

            CreateDB(DBFileEnum.RegionCDB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "RegionC")
            bgMain.ReportProgress(0, "RegionC")

            CreateDB(DBFileEnum.RegionDDB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "RegionD")
            bgMain.ReportProgress(0, "RegionD")

            CreateDB(DBFileEnum.MainDB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "Main")
            bgMain.ReportProgress(0, "Main")

            CreateDB(DBFileEnum.GlobalDB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "Global")
            bgMain.ReportProgress(0, "Global")

            CreateDB(DBFileEnum.LocalDB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "Local")
            bgMain.ReportProgress(0, "Local")

            CreateDB(DBFileEnum.AddressbookDB, _DBFilesPath)
            _ProgressStatement = String.Format(_ProgressText, "AddressBook")
            bgMain.ReportProgress(0, "AddressBook")

            e.Result = Nothing
        Catch ex As Exception
            ' The exception is caught and placed in Result instead of being rethrown, so the
            ' completed event sees it in Result while its Error property stays Nothing.
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

        pbMain.PerformStep()

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub
#End Region


End Class
