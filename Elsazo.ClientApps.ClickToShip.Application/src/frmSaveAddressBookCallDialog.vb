' Saves one address book record, together with its department contacts and category links, as the
' background step of a call dialog. The constructor only stores what the caller passes in, and the
' work happens when the base dialog's worker raises DoWork. A failed save becomes an exception
' whose message is built from the response's error codes. Both outcomes end up in e.Result, which
' the base completion handler receives.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities


Public Class frmSaveAddressBookCallDialog
    Inherits Application.frmBaseCallDialog

#Region " Declarations "

    Private _AddressBookRecord As AddressBookRecord = Nothing
    Private _DepartmentContactRecords As List(Of DepartmentContactRecord) = Nothing
    Private _AddressBookCategoryRecords As List(Of AddressBookCategoryRecord) = Nothing
    Private _SetDefShipper As Boolean = False
    Private _SetDefConsignee As Boolean = False

#End Region

#Region " Contructors "

    Public Sub New(ByVal ParentForm As Form, ByVal AddressBookRecord As AddressBookRecord, ByVal DepartmentContactRecords As List(Of DepartmentContactRecord), ByVal AddressBookCategoryRecords As List(Of AddressBookCategoryRecord), ByVal SetDefShipper As Boolean, ByVal SetDefConsignee As Boolean)
        MyBase.New(ParentForm)

        '  This call is required by the designer.
        InitializeComponent()

        '  Add any initialization after the InitializeComponent() call.
        _AddressBookRecord = AddressBookRecord
        _DepartmentContactRecords = DepartmentContactRecords
        _AddressBookCategoryRecords = AddressBookCategoryRecords
        _SetDefShipper = SetDefShipper
        _SetDefConsignee = SetDefConsignee

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Calls the service once with the stored lists and False as its fourth argument. Success
    ''' leaves Nothing in e.Result. Any failure, whether thrown by the service or raised by the
    ''' error check, leaves the Exception there instead, so the completion side can tell the two
    ''' apart by whether Result is Nothing.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            Dim Response As FunctionResponse
            Dim RecordKey As Integer = 0
            Response = Services.AddressBookService.SaveAddressBookRecord(_AddressBookRecord, _DepartmentContactRecords, _AddressBookCategoryRecords, False, RecordKey)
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

    ''' <summary>
    ''' Adds nothing to the base handler, which receives the Result set in DoWork through e.Result.
    ''' </summary>
    Protected Overrides Sub backgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        MyBase.backgroundWorker_RunWorkerCompleted(sender, e)
    End Sub

#End Region

End Class
