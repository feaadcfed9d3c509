' Stand-in for the PackCentral back office: its data, kept in one file under the data folder.
Imports System.Runtime.Serialization

''' <summary>
''' Everything the back office knows and has been sent. Made from Seed.xml on the first start, then
''' saved to the data folder after each change and read back on the next start.
''' </summary>
Public Class Store

    Public Property MinSupportedAppVersion As Integer
    Public Property Customers As New List(Of Customer)
    Public Property Registrations As New List(Of PackRegistrationRecord)
    Public Property RegistrationAccounts As New List(Of RegistrationAccount)
    Public Property NextWaybill As New Dictionary(Of String, Long)
    Public Property IssuedRanges As New List(Of IssuedRange)
    Public Property Rates As New List(Of Rate)
    Public Property Manifests As New List(Of PackManifestRecord)
    Public Property Waybills As New List(Of PackWaybillRecord)
    Public Property CommercialInvoices As New Dictionary(Of String, Byte())
    Public Property WaybillItems As New Dictionary(Of String, List(Of ShipmentItem))
    Public Property Pickups As New List(Of PackPickupRecord)
    Public Property PickupWaybills As New List(Of PackWaybillRecord)
    Public Property CancelledPickups As New List(Of PackPickupRecord)
    Public Property ClientInfoLog As New List(Of PackClientInfoLogRecord)
    Public Property AddressBooks As New List(Of AddressBookBackup)
    Public Property Components As New List(Of PackClientComponentRecord)
    Public Property CompaniesProducts As New List(Of CompanyProductType)
    Public Property CustomizedServices As New List(Of CTSCustomizedService)
    Public Property CustomerSettings As New List(Of PackCustomerSettingRecord)

    Private Shared ReadOnly Serializer As New DataContractSerializer(GetType(Store))

    Public Shared Function Load(FilePath As String, SeedPath As String) As Store
        If IO.File.Exists(FilePath) Then
            Using Stream = IO.File.OpenRead(FilePath)
                Return CType(Serializer.ReadObject(Stream), Store)
            End Using
        End If
        Return FromSeed(XDocument.Load(SeedPath).Root)
    End Function

    Public Sub Save(FilePath As String)
        Dim TempPath = FilePath & ".tmp"
        Using Stream = IO.File.Create(TempPath)
            Serializer.WriteObject(Stream, Me)
        End Using
        If IO.File.Exists(FilePath) Then IO.File.Delete(FilePath)
        IO.File.Move(TempPath, FilePath)
    End Sub

    Private Shared Function FromSeed(Seed As XElement) As Store
        Dim Result As New Store With {.MinSupportedAppVersion = CInt(Seed.@MinSupportedAppVersion)}
        For Each E In Seed.<Customer>
            Result.Customers.Add(New Customer With {.Number = E.@Number, .Pin = E.@Pin, .Country = E.@Country, .Entity = E.@Entity, .Name = E.@Name, .TaxID = E.@TaxID,
                .DOM_ARCC = CBool(E.@DOM_ARCC), .EXP_ARCC = CBool(E.@EXP_ARCC), .DOM_ASCC = CBool(E.@DOM_ASCC), .EXP_ASCC = CBool(E.@EXP_ASCC),
                .DOM_ThrdParty = CBool(E.@DOM_ThrdParty), .EXP_ThrdParty = CBool(E.@EXP_ThrdParty),
                .RangeTypeDOM = CInt(E.@RangeTypeDOM), .RangeTypeEXP = CInt(E.@RangeTypeEXP), .IsBlocked = CBool(E.@IsBlocked), .CRMCustID = CInt(E.@CRMCustID)})
        Next
        For Each E In Seed.<Stock>
            Result.NextWaybill(E.@Product) = CLng(E.@First)
        Next
        For Each E In Seed.<Rate>
            Result.Rates.Add(New Rate With {.Account = E.@Account, .ProductGroup = E.@ProductGroup, .ProductType = E.@ProductType, .Currency = E.@Currency,
                .Base = Double.Parse(E.@Base, Globalization.CultureInfo.InvariantCulture), .PerKg = Double.Parse(E.@PerKg, Globalization.CultureInfo.InvariantCulture)})
        Next
        For Each E In Seed.<Product>
            Result.CompaniesProducts.Add(New CompanyProductType With {.CompanyCode = E.@Company, .ProductGroupCode = E.@Group, .ProductTypeCode = E.@Type, .Dutiable = CBool(E.@Dutiable)})
        Next
        For Each E In Seed.<CustomizedService>
            Result.CustomizedServices.Add(New CTSCustomizedService With {.Entity = E.@Entity, .Prod_GroupCode = E.@Group, .Prod_ServiceCode = E.@Code, .Prod_ServiceName = E.@Name,
                .Prod_CustomerView = CBool(E.@CustomerView), .ServiceOrder = CInt(E.@Order), .Prod_TS = Date.Now})
        Next
        For Each E In Seed.<CustomerSetting>
            Result.CustomerSettings.Add(New PackCustomerSettingRecord With {.AccountEntity = E.@AccountEntity})
        Next
        For Each E In Seed.<Component>
            Result.Components.Add(New PackClientComponentRecord With {.GUID = Guid.NewGuid, .ComponentType = CShort(E.@Type), .Version = CInt(E.@Version), .Entity = E.@Entity,
                .Owner = E.@Owner, .FileHash = E.@FileHash, .FileSize = CLng(E.@FileSize), .VersionHash = String.Empty, .TS = Date.Now})
        Next
        Return Result
    End Function

End Class

''' <summary>
''' A customer account of the courier, with the PIN that proves it and its billing options.
''' </summary>
Public Class Customer
    Public Property Number As String
    Public Property Pin As String
    Public Property Country As String
    Public Property Entity As String
    Public Property Name As String
    Public Property TaxID As String
    Public Property DOM_ARCC As Boolean
    Public Property EXP_ARCC As Boolean
    Public Property DOM_ASCC As Boolean
    Public Property EXP_ASCC As Boolean
    Public Property DOM_ThrdParty As Boolean
    Public Property EXP_ThrdParty As Boolean
    Public Property RangeTypeDOM As Integer
    Public Property RangeTypeEXP As Integer
    Public Property IsBlocked As Boolean
    ''' <summary>
    ''' The customer's number in the CRM, which the other back offices key its settings by.
    ''' </summary>
    Public Property CRMCustID As Integer
End Class

''' <summary>
''' An account linked to a registered installation.
''' </summary>
Public Class RegistrationAccount
    Public Property RegistrationGUID As Guid
    Public Property AccountNumber As String
    Public Property Entity As String
End Class

''' <summary>
''' A block of waybill numbers handed to an installation: FromWaybill up to, not including, ToWaybill.
''' </summary>
Public Class IssuedRange
    Public Property RegistrationGUID As Guid
    Public Property Entity As String
    Public Property Product As String
    Public Property FromWaybill As Long
    Public Property ToWaybill As Long
    Public Property TS As Date
End Class

''' <summary>
''' A published rate (Account empty) or an account's own rate.
''' </summary>
Public Class Rate
    Public Property Account As String
    Public Property ProductGroup As String
    Public Property ProductType As String
    Public Property Currency As String
    Public Property Base As Double
    Public Property PerKg As Double
End Class

Public Class AddressBookBackup
    Public Property RegistrationGUID As Guid
    Public Property BackupReference As Guid
    Public Property AddressBook As Byte()
    Public Property TS As Date
End Class
