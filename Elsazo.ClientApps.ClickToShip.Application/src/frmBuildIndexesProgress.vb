' Builds the index files of four region databases in parallel on the BackgroundWorker thread and
' shows progress two ways: a bar that steps once per finished database, and a text box with the
' current percentage of each database still running. Each parallel task gets its own IProgress(Of
' Integer) from DBProgressHandler, which ends in ReportDBProgress. A finished database is marked
' in _FinishedDBs, dropped from _DBProgress and reported through _ProgressHandler to step the bar.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports System.Threading.Tasks
Imports System.Threading
Imports System.Collections.Concurrent
Imports System.ComponentModel

Public Class frmBuildIndexesProgress
    Inherits frmBaseProgress

    Private _RegionFiles As New List(Of DBFileEnum)
    Private _ProgressHandler As IProgress(Of DBFileEnum)
    Private _DBProgressHandler As IProgress(Of Integer)
    'To avoid sort concurrency issue because the queue is thread safe we are using ConcurrentDictionary object for it.
    Private _DBProgress As ConcurrentDictionary(Of DBFileEnum, Integer)
    ''' <summary>
    ''' Databases whose indexing has returned; ReportDBProgress checks this so a percentage report
    ''' arriving after completion does not put the database back into the text.
    ''' </summary>
    Private _FinishedDBs As New ConcurrentDictionary(Of DBFileEnum, Boolean)
    Private _ProgressCompleted As Object = False
    Private _DBProgressText As String

    ''' <summary>
    ''' One line per database still in _DBProgress, ordered by enum value, each formatted from the
    ''' ProgressText resource with the database name as the first argument and its percentage as the
    ''' second.
    ''' </summary>
    Public ReadOnly Property DBProgressText As String
        Get
            Dim NewLine As String = vbNewLine
            Return String.Join(NewLine, From pair In _DBProgress
                                                                      Order By pair.Key
                                                                      Select String.Format(_DBProgressText, pair.Key.ToString(), pair.Value))
        End Get
    End Property

    Public Sub New(ParentForm As Form)

        MyBase.New(ParentForm)

        Dim Resources As ComponentResourceManager = New ComponentResourceManager(Me.GetType())
        Me._DBProgressText = Resources.GetString("ProgressText")
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me._RegionFiles.Add(DBFileEnum.RegionADB)
        Me._RegionFiles.Add(DBFileEnum.RegionBDB)
        Me._RegionFiles.Add(DBFileEnum.RegionCDB)
        Me._RegionFiles.Add(DBFileEnum.RegionDDB)

        ' Created in the constructor, so its ReportProgress callbacks are posted to the context of
        ' the thread that built the form.
        Me._ProgressHandler = New Progress(Of DBFileEnum)(AddressOf Me.ReportProgress)
        Me._DBProgress = New ConcurrentDictionary(Of DBFileEnum, Integer)

        ' One step per region file, so with the four files above the bar is full after four
        ' completions.
        Me.pbMain.Maximum = Me._RegionFiles.Count()
        Me.pbMain.Step = 1

    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try

            ' If any task throws, Parallel.ForEach waits for the others and then throws an
            ' AggregateException, so DeleteIndexesFile is skipped and the exception goes back in
            ' e.Result.
            Parallel.ForEach(Me._RegionFiles, Sub(_RegionFile As DBFileEnum)
                                                  DataConnectionService.RunIndexFileForRegionFile(_RegionFile, Me.DBProgressHandler(_RegionFile))

                                                  Dim Value As Integer = Nothing
                                                  ' Marked finished before the entry is removed, so a
                                                  ' percentage report still queued for this file is
                                                  ' removed again by ReportDBProgress.
                                                  Me._FinishedDBs(_RegionFile) = True
                                                  Me._DBProgress.TryRemove(_RegionFile, Value)
                                                  Me._ProgressHandler.Report(_RegionFile)
                                              End Sub)

            DataConnectionService.DeleteIndexesFile()
            Me._ProgressCompleted = True
            e.Result = Nothing
        Catch ex As Exception
            Me._ProgressCompleted = True
            e.Result = ex
        End Try
    End Sub

    Public Sub ReportProgress(DBFile As DBFileEnum)
        If Not Me._ProgressCompleted Then
            Try
                Me.bgMain.ReportProgress(0, DBFile)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Sub ReportDBProgress(DBFile As DBFileEnum, Percentage As Integer)

        ' The handlers from DBProgressHandler are created on pool threads inside the parallel
        ' loop, where no UI context is captured, so their callbacks can arrive off the UI thread
        ' and are re-posted here before the dictionary and text box are touched.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of DBFileEnum, Integer)(AddressOf Me.ReportDBProgress), DBFile, Percentage)
            Return
        End If

        Me._DBProgress(DBFile) = Percentage
        If Me._FinishedDBs.ContainsKey(DBFile) Then
            Dim Value As Integer = Nothing
            Me._DBProgress.TryRemove(DBFile, Value)
        End If
        Me._ProgressStatement = Me.DBProgressText
        Me.txtProgress.Text = Me._ProgressStatement

    End Sub

    Public Function DBProgressHandler(DBFile As DBFileEnum) As IProgress(Of Integer)

        Return New Progress(Of Integer)(Sub(Progress As Integer)
                                            If Progress >= 0 Then
                                                Me.ReportDBProgress(DBFile, Progress)
                                            End If
                                        End Sub)

    End Function

    Protected Overrides Sub backgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
        Me.pbMain.PerformStep()
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
        Me._ProgressCompleted = True
    End Sub

End Class
