' Loads weight factors for customer accounts on a background worker, working on a list supplied by
' the caller. The constructor keeps the caller's list and DoWork passes it to AccountService. Once
' the worker is done, the property hands the list held in the field back to the caller.
Imports System.ComponentModel
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmGetCustomerAccountWeightFactorCallDialog
    Inherits frmBaseCallDialog

#Region "Declarations"

    Dim _CustomerAccountsWeightFactors As List(Of CustomerAccountWeightFactor) = Nothing

#End Region

#Region "Properties"
    Public ReadOnly Property CustomerAccountsWeightFactors As List(Of CustomerAccountWeightFactor)
        Get
            ' Returns the reference stored in the field, which starts as the list given to the
            ' constructor. Read it only after the worker completes, since DoWork uses the list on
            ' another thread.
            Return _CustomerAccountsWeightFactors
        End Get
    End Property
#End Region

#Region "Constructor"

    Public Sub New(ParentForm As System.Windows.Forms.Form, CustomerAccountsWeightFactors As List(Of CustomerAccountWeightFactor))
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _CustomerAccountsWeightFactors = CustomerAccountsWeightFactors

    End Sub
#End Region

#Region "Backgroundworker Events"

    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Try

            MyBase.backgroundWorker_DoWork(sender, e)

            ' The list is passed in and no return value is assigned here, so any data the call
            ' loads has to arrive through the list argument.
            AccountService.GetCustomerAccountsWeightFactors(_CustomerAccountsWeightFactors)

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
