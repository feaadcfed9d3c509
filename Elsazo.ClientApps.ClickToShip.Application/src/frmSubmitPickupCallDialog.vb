' Submits one pickup request, with its vehicle type and the waybills to collect, as the background
' step of a call dialog. The constructor only stores the three values. DoWork passes them to the
' pickup service in a single call, and a response with errors becomes an exception whose message
' comes from its error codes.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services


Public Class frmSubmitPickupCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Declarations "

    Private _PickupRecord As PickupRecord = Nothing
    Private _WaybillRecords As List(Of WaybillRecord) = Nothing
    Private _VehicleType As String

#End Region

#Region " Constructors "

    Public Sub New(ByVal ParentForm As Form, ByVal PickupRecord As PickupRecord, ByVal WaybillRecords As List(Of WaybillRecord), ByVal VehicleType As String)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _PickupRecord = PickupRecord
        _WaybillRecords = WaybillRecords
        _VehicleType = VehicleType

    End Sub

#End Region

#Region " Private Methods "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            ' The service takes the vehicle type between the pickup and the waybill list, not in
            ' the order the constructor receives them.
            Dim Response As FunctionResponse = PickupService.SubmitPickupRequest(_PickupRecord, _VehicleType, _WaybillRecords)
            If Response.HasErrors = True Then
                Throw New Exception(ResourcesHelper.GetErrorMessages(Response.ErrorCodes))
            End If

            e.Result = Nothing

        Catch ex As Exception
            ' Both the error-code exception and any exception thrown by the service end up here,
            ' so e.Result is Nothing only on success.
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

#End Region

End Class
