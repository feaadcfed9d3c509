' Registers the application by passing the settings, address book, department contact, pickup and
' user records, together with the account PIN and password, to SettingsService.RegisterApplication
' on the base dialog's background worker. The constructor only stores these values. DoWork first
' adjusts the settings record and then makes the call. It turns an error response into an
' exception, so every failure reaches e.Result the same way.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services
Imports DevExpress.XtraEditors

Public Class frmRegistrationApplicationCallDialog
    Inherits frmBaseCallDialog

#Region "[Private] Variables"

    Private _SystemSettingRecord As SystemSettingRecord = Nothing
    Private _AddressBookRecord As AddressBookRecord = Nothing
    Private _DepartmentContactRecord As DepartmentContactRecord = Nothing
    Private _PickupRecord As PickupRecord = Nothing
    Private _UserRecord As UserRecord = Nothing
    Private _AccountPIN As String = String.Empty
    Private _Password As String = String.Empty

#End Region


#Region "Constructors"

    ''' <summary>
    ''' Password is optional and defaults to an empty string when the caller leaves it out.
    ''' </summary>
    Public Sub New(ParentForm As Form, SystemSettingRecord As SystemSettingRecord, AddressBookRecord As AddressBookRecord, DepartmentContactRecord As DepartmentContactRecord,
                   PickupRecord As PickupRecord, UserRecord As UserRecord, AccountPIN As String, Optional Password As String = "")
        MyBase.New(ParentForm)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _SystemSettingRecord = SystemSettingRecord
        _AddressBookRecord = AddressBookRecord
        _DepartmentContactRecord = DepartmentContactRecord
        _PickupRecord = PickupRecord
        _UserRecord = UserRecord
        _AccountPIN = AccountPIN
        _Password = Password
    End Sub

#End Region

#Region "Overridden Methods"

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        MyBase.backgroundWorker_DoWork(sender, e)

        Try
            ' The settings record takes its country code from the address book record, so the
            ' address decides the registered country.
            _SystemSettingRecord.Country_Code = _AddressBookRecord.Country_Code
            ' When IsNullOrEmpty reports true, the service is replaced with String.Empty. Any
            ' other value is kept as it is.
            _SystemSettingRecord.DefaultDomService = If(_SystemSettingRecord.DefaultDomService.IsNullOrEmpty(), String.Empty, _SystemSettingRecord.DefaultDomService)
            _SystemSettingRecord.DefaultExpService = If(_SystemSettingRecord.DefaultExpService.IsNullOrEmpty(), String.Empty, _SystemSettingRecord.DefaultExpService)

            Dim lSaveStatus = SettingsService.RegisterApplication(_SystemSettingRecord, _AddressBookRecord, _DepartmentContactRecord, _PickupRecord, _UserRecord, _AccountPIN, _Password)

            ' An error response becomes an exception that carries the resource messages for its
            ' error codes, so the Catch stores it in e.Result like any other failure.
            If lSaveStatus.HasErrors Then
                Throw New Exception(ResourcesHelper.GetErrorMessages(lSaveStatus.ErrorCodes))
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
