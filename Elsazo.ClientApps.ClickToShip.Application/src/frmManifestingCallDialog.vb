' Manifests a list of waybills on the base dialog's background worker. It either hands them to the
' waybill service directly or builds manifest text and writes it to a file. The constructor fixes
' the mode and the target path. DoWork picks the branch and returns any failure as the exception
' in e.Result.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraEditors

Public Class frmManifestingCallDialog
    Inherits frmBaseCallDialog

#Region "[Private] Variables"

    Private _ManifestToFile As Boolean = False
    Private _FileName As String = String.Empty
    Private _Waybills As List(Of WaybillRecord) = Nothing

#End Region


#Region "Constructors"

    Public Sub New(ParentForm As Form, Waybills As List(Of WaybillRecord), Optional ManifestToFile As Boolean = False, Optional FileName As String = "")
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Waybills = Waybills
        _ManifestToFile = ManifestToFile
        _FileName = FileName
    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try

            ' When ManifestToFile is left at its default of False, FileName is ignored. In file
            ' mode, an empty FileName makes WriteAllText throw, and that exception is placed in
            ' e.Result.
            If (_ManifestToFile) Then

                Dim lManifest = WaybillService.ManifestWaybillsToFile(_Waybills)

                ' WriteAllText creates the file or overwrites it in a single call.
                IO.File.WriteAllText(_FileName, lManifest)

            Else
                WaybillService.ManifestWaybills(_Waybills)
            End If


            e.Result = Nothing

        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub

#End Region

End Class
