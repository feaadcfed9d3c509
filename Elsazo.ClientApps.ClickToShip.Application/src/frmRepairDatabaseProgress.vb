' Repairs the main database and then the address book database on the base progress form's worker,
' with a two-step progress bar. Before each repair, DoWork sets the status text and reports
' progress, which steps the bar on the UI thread. An exception from either repair is returned in
' e.Result. If the main repair throws, the address book repair is never attempted.
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services

Public Class frmRepairDatabaseProgress
    Inherits frmBaseProgress

#Region "Constructors"

    Public Sub New(ParentForm As Form)
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        pbMain.Maximum = 2
        ' One step for each of the two databases repaired.
        pbMain.Step = 1
    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try


            _ProgressStatement = String.Format(_ProgressText, "Main")

            bgMain.ReportProgress(0, Nothing)

            DBActionsService.FixDatabase(Enums.DBFileEnum.MainDB)

            _ProgressStatement = String.Format(_ProgressText, "AddressBook")

            bgMain.ReportProgress(0, Nothing)

            DBActionsService.FixDatabase(Enums.DBFileEnum.AddressbookDB)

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
