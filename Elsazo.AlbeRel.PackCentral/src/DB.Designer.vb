Option Strict On
Option Explicit On


Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System

#Region " Generated with code smith "

#If Not Elsazo_Is_Website Then

<System.Data.Linq.Mapping.Database(Name:="PACK")> _
Public Class DB
    Inherits System.Data.Linq.DataContext

    Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()

    Public Sub New()
        MyBase.New((My.MySettings.Default.PACKConnectionString), mappingSource)
    End Sub

    Public Sub New(ByVal connection As String)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As System.Data.IDbConnection)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public ReadOnly Property PackRegistrationAccountRecords() As System.Data.Linq.Table(Of Contracts.PackRegistrationAccountRecord)
        Get
            Return Me.GetTable(Of Contracts.PackRegistrationAccountRecord)()
        End Get
    End Property

    Public ReadOnly Property PackRegistrationSourceRecords() As System.Data.Linq.Table(Of Contracts.PackRegistrationSourceRecord)
        Get
            Return Me.GetTable(Of Contracts.PackRegistrationSourceRecord)()
        End Get
    End Property

    Public ReadOnly Property PackManifestRecords() As System.Data.Linq.Table(Of Contracts.PackManifestRecord)
        Get
            Return Me.GetTable(Of Contracts.PackManifestRecord)()
        End Get
    End Property

    Public ReadOnly Property PackClientAddressBookRecords() As System.Data.Linq.Table(Of Contracts.PackClientAddressBookRecord)
        Get
            Return Me.GetTable(Of Contracts.PackClientAddressBookRecord)()
        End Get
    End Property

    Public ReadOnly Property PackClientInfoLogRecords() As System.Data.Linq.Table(Of Contracts.PackClientInfoLogRecord)
        Get
            Return Me.GetTable(Of Contracts.PackClientInfoLogRecord)()
        End Get
    End Property

    Public ReadOnly Property PackMinSupportedAppVersionRecords() As System.Data.Linq.Table(Of Contracts.PackMinSupportedAppVersionRecord)
        Get
            Return Me.GetTable(Of Contracts.PackMinSupportedAppVersionRecord)()
        End Get
    End Property

    Public ReadOnly Property PackRegistrationRecords() As System.Data.Linq.Table(Of Contracts.PackRegistrationRecord)
        Get
            Return Me.GetTable(Of Contracts.PackRegistrationRecord)()
        End Get
    End Property

    Public ReadOnly Property PackEntitySettingRecords() As System.Data.Linq.Table(Of Contracts.PackEntitySettingRecord)
        Get
            Return Me.GetTable(Of Contracts.PackEntitySettingRecord)()
        End Get
    End Property

    Public ReadOnly Property PackCustomerSettingRecords() As System.Data.Linq.Table(Of Contracts.PackCustomerSettingRecord)
        Get
            Return Me.GetTable(Of Contracts.PackCustomerSettingRecord)()
        End Get
    End Property

    Public ReadOnly Property PackWaybillExtendedRecords() As System.Data.Linq.Table(Of Contracts.PackWaybillExtendedRecord)
        Get
            Return Me.GetTable(Of Contracts.PackWaybillExtendedRecord)()
        End Get
    End Property

    Public ReadOnly Property PackWaybillItemRecords() As System.Data.Linq.Table(Of Contracts.PackWaybillItemRecord)
        Get
            Return Me.GetTable(Of Contracts.PackWaybillItemRecord)()
        End Get
    End Property

    Public ReadOnly Property PackRegistrationProfileRecords() As System.Data.Linq.Table(Of Contracts.PackRegistrationProfileRecord)
        Get
            Return Me.GetTable(Of Contracts.PackRegistrationProfileRecord)()
        End Get
    End Property

    Public ReadOnly Property PackWaybillItemDimensionsRecords() As System.Data.Linq.Table(Of Contracts.PackWaybillItemDimensionsRecord)
        Get
            Return Me.GetTable(Of Contracts.PackWaybillItemDimensionsRecord)()
        End Get
    End Property

    Public ReadOnly Property CountryRecords() As System.Data.Linq.Table(Of Contracts.CountryRecord)
        Get
            Return Me.GetTable(Of Contracts.CountryRecord)()
        End Get
    End Property

    Public ReadOnly Property PackPickupRecords() As System.Data.Linq.Table(Of Contracts.PackPickupRecord)
        Get
            Return Me.GetTable(Of Contracts.PackPickupRecord)()
        End Get
    End Property

    Public ReadOnly Property PreferredRateTiersRecord() As System.Data.Linq.Table(Of Contracts.PreferredRateTiersRecord)
        Get
            Return Me.GetTable(Of Contracts.PreferredRateTiersRecord)()
        End Get
    End Property

    Public ReadOnly Property PackListRecords() As System.Data.Linq.Table(Of Contracts.PackListRecord)
        Get
            Return Me.GetTable(Of Contracts.PackListRecord)()
        End Get
    End Property

    Public ReadOnly Property PackClientComponentRecords() As System.Data.Linq.Table(Of Contracts.PackClientComponentRecord)
        Get
            Return Me.GetTable(Of Contracts.PackClientComponentRecord)()
        End Get
    End Property

    Public ReadOnly Property ProductGroupRecords() As System.Data.Linq.Table(Of Contracts.ProductGroupRecord)
        Get
            Return Me.GetTable(Of Contracts.ProductGroupRecord)()
        End Get
    End Property

    Public ReadOnly Property PackCurrencyRecords() As System.Data.Linq.Table(Of Contracts.PackCurrencyRecord)
        Get
            Return Me.GetTable(Of Contracts.PackCurrencyRecord)()
        End Get
    End Property

    Public ReadOnly Property PackPickupDetailRecords() As System.Data.Linq.Table(Of Contracts.PackPickupDetailRecord)
        Get
            Return Me.GetTable(Of Contracts.PackPickupDetailRecord)()
        End Get
    End Property

    Public ReadOnly Property ShipmentPickupRecords() As System.Data.Linq.Table(Of Contracts.ShipmentPickupRecord)
        Get
            Return Me.GetTable(Of Contracts.ShipmentPickupRecord)()
        End Get
    End Property

    Public ReadOnly Property Pack_References() As System.Data.Linq.Table(Of Contracts.Pack_Reference)
        Get
            Return Me.GetTable(Of Contracts.Pack_Reference)()
        End Get
    End Property

    Public ReadOnly Property DotCom_Settings() As System.Data.Linq.Table(Of Contracts.DotCom_Setting)
        Get
            Return Me.GetTable(Of Contracts.DotCom_Setting)()
        End Get
    End Property

    Public ReadOnly Property PreferredRateOnboardingRecord() As System.Data.Linq.Table(Of Contracts.PreferredRateOnboardingRecord)
        Get
            Return Me.GetTable(Of Contracts.PreferredRateOnboardingRecord)()
        End Get
    End Property

    Public ReadOnly Property PackWaybillRecords() As System.Data.Linq.Table(Of Contracts.PackWaybillRecord)
        Get
            Return Me.GetTable(Of Contracts.PackWaybillRecord)()
        End Get
    End Property

    Public ReadOnly Property DotComCustomersSubscriptionsRecords() As System.Data.Linq.Table(Of Contracts.DotComCustomersSubscriptionsRecord)
        Get
            Return Me.GetTable(Of Contracts.DotComCustomersSubscriptionsRecord)()
        End Get
    End Property

    Private Shared Function BuildConnectionString(ByVal DBName As String) As String
        Dim CNSBuilder As New SqlClient.SqlConnectionStringBuilder

        With CNSBuilder
            .IntegratedSecurity = True
            .DataSource = String.Format("{0}.{1},50000", DBName, Elsazo.Core.HostManager.Config.DatabasesDomain)
            .InitialCatalog = DBName
        End With

        Return CNSBuilder.ConnectionString
    End Function
End Class


#End If

#End Region
