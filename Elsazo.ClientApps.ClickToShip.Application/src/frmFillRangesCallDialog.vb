' Fills the waybill ranges for one product group on a background worker. Any errors the service
' reports are turned into an exception and passed back through e.Result.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmFillRangesCallDialog
    Inherits frmBaseCallDialog

#Region "Declarations"

    Dim _ProductGroup As String = String.Empty

#End Region

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form, ProductGroup As String)
        MyBase.New(ParentForm)
        ' Stored before InitializeComponent; DoWork only reads it later, so the order within the
        ' constructor does not matter.
        _ProductGroup = ProductGroup

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Try

            ' The base DoWork is called inside the Try here, so an exception from it is also
            ' caught and placed in Result.
            MyBase.backgroundWorker_DoWork(sender, e)

            Dim functResp = WaybillRangeService.FillWaybillRanges(_ProductGroup)

            ' A response with errors is treated as a failure: the error codes are turned into
            ' message text and thrown, so the catch below stores it in Result.
            If functResp.HasErrors Then
                Throw New Exception(ResourcesHelper.GetErrorMessages(functResp.ErrorCodes))
            End If

            e.Result = Nothing
        Catch ex As Exception
            e.Result = ex
        End Try

    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)

    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)

    End Sub
#End Region

End Class
