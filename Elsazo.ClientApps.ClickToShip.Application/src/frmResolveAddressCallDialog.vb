' Resolves an address on a background worker and writes the resolved values back into the record
' passed in. DoWork builds AddressResolverData from the record and from the station ID in the
' system settings, then calls AddressService.ResolveAddress. On success it copies the entity,
' city, state and zip code back, and ResolveAddressRecord exposes the record afterward. Any
' failure ends up as an exception in e.Result.
Imports Elsazo.ClientApps.ClickToShip.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Services

Public Class frmResolveAddressCallDialog
    Inherits Elsazo.ClientApps.ClickToShip.Application.frmBaseCallDialog

    Private _ResolveAddressRecord As PresentationEntities.ResolveAddressRecord = Nothing
    ''' <summary>
    ''' Picks the service type sent to the resolver ("PKUP" when True, "DLV" when False) and is also
    ''' passed to ResolveAddress itself.
    ''' </summary>
    Private _IsShipperAddress As Boolean = False

    Friend ReadOnly Property ResolveAddressRecord As PresentationEntities.ResolveAddressRecord
        Get
            Return _ResolveAddressRecord
        End Get
    End Property

    Public Sub New(ByVal ParentForm As Form, ByVal ResolveAddressRecord As PresentationEntities.ResolveAddressRecord, ByVal IsShipperAddress As Boolean)
        MyBase.New(ParentForm)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _ResolveAddressRecord = ResolveAddressRecord
        _IsShipperAddress = IsShipperAddress
    End Sub

    Protected Overrides Sub backgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            MyBase.backgroundWorker_DoWork(sender, e)
            Dim SystemSettings As SystemSettingRecord = SettingsService.GetSettings()
            Dim AddressResolverData As New AddressResolverData With {
                .City = _ResolveAddressRecord.City, .AdditionalServices = _ResolveAddressRecord.AdditionalServices,
                .Country = _ResolveAddressRecord.CountryCode, .OriginEntityCode = SystemSettings.Station_ID,
                .ZipCode = _ResolveAddressRecord.ZipCode, .State = _ResolveAddressRecord.State,
                .ProductGroup = _ResolveAddressRecord.ProductGroup, .ProductType = _ResolveAddressRecord.ProductType, .ServiceType = If(_IsShipperAddress, "PKUP", "DLV")}
            ' The results are read back from this same AddressResolverData object after the call,
            ' so the resolver's output depends on what ResolveAddress writes into it.
            Dim fResp As FunctionResponse = AddressService.ResolveAddress(AddressResolverData, _IsShipperAddress)
            If fResp.HasErrors Then
                ' Response errors are turned into an exception carrying messages from
                ' ResourcesHelper, so they reach e.Result like any other failure and leave the
                ' record unchanged.
                Throw New Exception(ResourcesHelper.GetErrorMessages(fResp.ErrorCodes))
            Else
                _ResolveAddressRecord.Entity = AddressResolverData.EntityCode
                _ResolveAddressRecord.City = AddressResolverData.City
                _ResolveAddressRecord.State = AddressResolverData.State
                _ResolveAddressRecord.ZipCode = AddressResolverData.ZipCode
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

End Class
