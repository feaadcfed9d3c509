' Unless this is an upgrade, decrypts and decompresses every DBFileEnum database one at a time; it
' then encrypts all of them in parallel. Progress comes from VistaDB callbacks: per-database
' percentages go into _DBProgress through DBProgressHandler and are shown by ReportDBProgress.
' Each finished database steps the bar through _ProgressHandler. If any encryption returns True,
' backup files are deleted and DatabaseModified is True for the caller.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports VistaDB.DDA
Imports System.Threading
Imports System.Collections.Concurrent
Imports System.ComponentModel

Public Class frmDecryptDatabases
    Inherits frmBaseProgress

    Private _DBFiles As List(Of DBFileEnum) = New List(Of DBFileEnum)
    Private _DBProgressText As String
    Private _IsUpgrade As Boolean
    Private _DatabaseModified As Boolean

    Public ReadOnly Property DatabaseModified As Boolean
        Get
            Return _DatabaseModified
        End Get
    End Property

    Private _ProgressHandler As IProgress(Of DBFileEnum)
    Private _DBProgressHandler As IProgress(Of Integer)
    'To avoid sort concurrency issue because the queue is thread safe we are using ConcurrentDictionary object for it.
    Private _DBProgress As ConcurrentDictionary(Of DBFileEnum, Integer)


    Public ReadOnly Property DBProgressText As String
        Get
            Dim NewLine As String = vbNewLine
            Return String.Join(NewLine, From pair In _DBProgress
                                                                      Order By pair.Key
                                                                      Select String.Format(_DBProgressText, pair.Key.ToString(), pair.Value))
        End Get
    End Property

    Private _ProgressCompleted As Object = False

    Public Sub New(ParentForm As Form, IsUpgrade As Boolean)

        MyBase.New(ParentForm)

        Me._IsUpgrade = IsUpgrade
        Dim Resources As New ComponentResourceManager(Me.GetType())
        ' Line format for each database: UpdateText on an upgrade, EncryptText otherwise. The
        ' database name is the first argument and its percentage the second.
        Me._DBProgressText = If(Me._IsUpgrade, Resources.GetString("UpdateText"), Resources.GetString("EncryptText"))

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me._DBFiles = [Enum].GetValues(GetType(DBFileEnum)).Cast(Of DBFileEnum).ToList()


        Me._ProgressHandler = New Progress(Of DBFileEnum)(AddressOf Me.ReportProgress)
        ' Both handlers are created in the constructor, so their callbacks run on the context
        ' current there, not on the parallel worker threads.
        Me._DBProgressHandler = New Progress(Of Integer)(AddressOf Me.ReportDBProgress)
        Me._DBProgress = New ConcurrentDictionary(Of DBFileEnum, Integer)

        ' An upgrade skips the decrypt loop, leaving only the N encrypt completions; otherwise the
        ' N decrypt reports add N more. With 6 databases the maximum is 7 for an upgrade and 13
        ' otherwise.
        Me.pbMain.Maximum = If(Me._IsUpgrade, Me._DBFiles.Count() + 1, (Me._DBFiles.Count() * 2) + 1)
        Me.pbMain.Step = 1

    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)
        Try

            If Me._IsUpgrade = False Then

                For Each DBFile As DBFileEnum In Me._DBFiles
                    Me._ProgressStatement = String.Format(Me._ProgressText, DBFile.ToString())
                    Me.bgMain.ReportProgress(0, DBFile)
                    DBActionsService.DecryptDecompressDatabase(DBFile)
                Next

            End If

            Me._ProgressStatement = String.Empty

            ' The parallel tasks add to this at the same time, and only whether any value is True
            ' is used afterwards.
            Dim Result As New ConcurrentBag(Of Boolean)

            Parallel.ForEach(Me._DBFiles, Sub(DBFile As DBFileEnum)

                                              Result.Add(DBActionsService.EncryptDatabase(DBFile, Me._IsUpgrade, Me.DBProgressHandler(DBFile)))

                                              Dim Value As Integer = Nothing
                                              ' The finished database leaves the text before the
                                              ' bar steps for it.
                                              Me._DBProgress.TryRemove(DBFile, Value)
                                              Me._ProgressHandler.Report(DBFile)
                                          End Sub)

            Me._DatabaseModified = Result.Any(Function(Res) Res)

            If Me._DatabaseModified Then

                DBActionsService.DeleteBackupFiles()

            End If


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

    ''' <summary>
    ''' The Percentage argument is not used; the text is rebuilt from the whole _DBProgress
    ''' dictionary, so each running database shows its latest value.
    ''' </summary>
    Public Sub ReportDBProgress(Percentage As Integer)

        Me._ProgressStatement = Me.DBProgressText
        Me.txtProgress.Text = Me._ProgressStatement

    End Sub

    ''' <summary>
    ''' Runs on the encrypting thread. The percentage goes straight into the concurrent dictionary,
    ''' and only the text refresh is posted through _DBProgressHandler. Negative progress values are
    ''' ignored.
    ''' </summary>
    Public Function DBProgressHandler(DBFile As DBFileEnum) As OperationCallbackDelegate

        Return Sub(Progress As IVistaDBOperationCallbackStatus)
                   If Progress.Progress >= 0 Then
                       Me._DBProgress(DBFile) = Progress.Progress
                       Me._DBProgressHandler.Report(Progress.Progress)
                   End If
               End Sub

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
