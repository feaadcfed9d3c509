' Asks AddressBookService for the address book identified by a restore GUID on a background
' worker. The form keeps no data from the call. The completion handler learns only whether the
' call ended with an exception in e.Result.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmGetAddressBookCallDialog
    Inherits frmBaseCallDialog

#Region "Declarations"

    ''' <summary>
    ''' Set once by the constructor and read by DoWork on the worker thread.
    ''' </summary>
    Dim _RestoreGUID As Guid

#End Region

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form, RestoreGUID As Guid)
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _RestoreGUID = RestoreGUID

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Try

            MyBase.backgroundWorker_DoWork(sender, e)

            ' No return value is kept from this call; success is signalled only by Result being
            ' Nothing.
            AddressBookService.GetAddressBook(_RestoreGUID)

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
