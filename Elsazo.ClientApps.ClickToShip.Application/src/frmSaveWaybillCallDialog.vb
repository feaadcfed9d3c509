' Saves one waybill as the background step of a call dialog, after stamping who created or
' modified it. The constructor stores the record and the shipper, consignee and road-freight
' flags, and DoWork passes them straight to the waybill service. Afterwards the caller can read
' the record back through the WaybillRecord property, including the audit fields set here.
' Success, or the exception raised on failure, is left in e.Result.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities


Public Class frmSaveWaybillCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Declarations "

    Private _WaybillRecord As WaybillRecord = Nothing
    Private _SaveShipper As Boolean = False
    Private _SaveConsignee As Boolean = False
    Private _IsRoadFreight As Boolean = False

#End Region

#Region " Properties "

    ''' <summary>
    ''' Returns the record stored by the constructor, carrying the CreatedBy or ModifiedBy value
    ''' that DoWork set on it.
    ''' </summary>
    Public ReadOnly Property WaybillRecord() As WaybillRecord
        Get
            Return _WaybillRecord
        End Get
    End Property

#End Region

#Region " Constructors "

    Public Sub New(ByVal ParentForm As Form, ByVal WaybillRecord As WaybillRecord, ByVal SaveShipper As Boolean, ByVal SaveConsignee As Boolean, Optional ByVal IsRoadFreight As Boolean = False)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _WaybillRecord = WaybillRecord
        _SaveShipper = SaveShipper
        _SaveConsignee = SaveConsignee
        _IsRoadFreight = IsRoadFreight

    End Sub

#End Region

#Region " Private Methods "

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            '  Valdiate if the record key has been assigned, to determine if it is a new waybill
            If _WaybillRecord.ID = 0 Then
                _WaybillRecord.CreatedBy = If(IsNothing(LoggedInUser), "Admin", LoggedInUser.User.User_Login)
                _WaybillRecord.ModifiedBy = String.Empty
            Else
                _WaybillRecord.ModifiedBy = If(IsNothing(LoggedInUser), "Admin", LoggedInUser.User.User_Login)
            End If

            Dim Response As FunctionResponse = Services.WaybillService.SaveWaybillRecord(_WaybillRecord, False, _SaveShipper, _SaveConsignee, _IsRoadFreight)
            If Response.HasErrors = True Then
                Throw New Exception(ResourcesHelper.GetErrorMessages(Response.ErrorCodes))
            End If

            e.Result = Nothing

        Catch ex As Exception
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
