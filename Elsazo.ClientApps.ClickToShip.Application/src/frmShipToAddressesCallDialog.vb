' Runs the waybill service's ship-to-address step for each address book entry the caller passed
' in, as the background step of a call dialog. DoWork walks the list in order and stops at the
' first response with errors. That response's error codes become the message of an exception left
' in e.Result.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services


Public Class frmShipToAddressesCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Declarations "

    Private _AddressBookRecords As List(Of AddressBookFlatRecord) = Nothing

#End Region

#Region " Contructors "

    Public Sub New(ByVal ParentForm As Form, ByVal AddressBookRecords As List(Of AddressBookFlatRecord))
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _AddressBookRecords = AddressBookRecords

    End Sub

#End Region

#Region " Private Methods "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            Dim Response As FunctionResponse

            ' Entries handled before a failing one are not undone. An empty list makes no calls
            ' and ends with Nothing in e.Result.
            For Each AddressBookRecord As AddressBookFlatRecord In _AddressBookRecords
                Response = WaybillService.ShipToAddress(AddressBookRecord)
                If Response.HasErrors = True Then
                    Throw New Exception(ResourcesHelper.GetErrorMessages(Response.ErrorCodes))
                End If
            Next

            e.Result = Nothing

        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Adds nothing to the base handler, which receives the Result set in DoWork through e.Result.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

#End Region

End Class
