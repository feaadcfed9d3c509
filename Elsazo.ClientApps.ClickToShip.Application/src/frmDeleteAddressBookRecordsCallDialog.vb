' Deletes a list of address book records on a background worker and keeps any errors the service
' reports as text for the caller. The constructor stores the records, and DoWork hands all of them
' to AddressBookService in a single call. The caller reads DeletionErrors after the worker
' completes.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmDeleteAddressBookRecordsCallDialog
    Inherits frmBaseCallDialog

#Region "Declarations"

    Dim _Addresses As List(Of AddressBookFlatRecord) = Nothing
    Dim _DeletionErrors As String = String.Empty

#End Region

#Region "Properties"

    ''' <summary>
    ''' Stays empty unless DoWork gets a response that has errors. Read it only after completion,
    ''' because DoWork writes it on the worker thread.
    ''' </summary>
    Public ReadOnly Property DeletionErrors As String
        Get
            Return _DeletionErrors.ToString
        End Get
    End Property

#End Region

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form, Addresses As List(Of AddressBookFlatRecord))
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Addresses = Addresses

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            MyBase.backgroundWorker_DoWork(sender, e)

            Dim functResp = AddressBookService.DeleteAddressBookRecords(_Addresses)

            ' Errors reported by the service do not fail the operation: Result stays Nothing and
            ' the messages are kept in DeletionErrors instead. Thrown exceptions, by contrast, go
            ' to Result below.
            If functResp.HasErrors Then
                _DeletionErrors = ResourcesHelper.GetErrorMessages(functResp.ErrorCodes)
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
