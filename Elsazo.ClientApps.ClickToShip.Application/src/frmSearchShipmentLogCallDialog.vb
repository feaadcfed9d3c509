' Loads the waybills shipped within a date range and converts them to view objects, as the
' background step of a call dialog. The dates come from the constructor, and DoWork does the fetch
' and the conversion. The caller reads the result through ManifestedWaybills after the worker has
' finished.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports Elsazo.ClientApps.ClickToShip.Application.PresentationEntities

Public Class frmSearchShipmentLogCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Declarations "

    Private _DateFrom As DateTime
    Private _DateTo As DateTime
    Private _ManifestedWaybills As List(Of WaybillRecordView)

#End Region

#Region " Properties "

    ''' <summary>
    ''' Holds Nothing until DoWork completes without error.
    ''' </summary>
    Public ReadOnly Property ManifestedWaybills() As List(Of WaybillRecordView)
        Get
            Return _ManifestedWaybills
        End Get
    End Property

#End Region

#Region " Constructors "

    Public Sub New(ByVal ParentForm As Form, ByVal DateFrom As DateTime, ByVal DateTo As DateTime)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _DateFrom = DateFrom
        _DateTo = DateTo

    End Sub

#End Region

#Region " Private Methods "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            Dim Waybills As List(Of WaybillRecord) = WaybillService.GetByDateRangeShippedWaybillRecords(_DateFrom, _DateTo)
            ' ConvertAll builds a new list with one view per record, in the same order. If the
            ' service returned Nothing, this call throws and the exception lands in e.Result.
            _ManifestedWaybills = Waybills.ConvertAll(Of WaybillRecordView)(AddressOf Helpers.ConvertToWaybillRecordView)

            e.Result = Nothing

        Catch ex As Exception
            e.Result = ex
        End Try
    End Sub

    Protected Overrides Sub backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        MyBase.backgroundWorker_ProgressChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Adds nothing to the base handler, which receives the Result set in DoWork.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

#End Region

End Class
