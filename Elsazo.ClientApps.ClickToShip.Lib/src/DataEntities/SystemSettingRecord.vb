' Holds one row of application-wide settings as plain auto-implemented properties, each starting
' at its type's default until code outside this class sets it. The class has no behavior of its
' own. The TableInfo attribute on it supplies a table name and the ID column to whatever reads
' that attribute. Several values come in Exp and Dom pairs, kept as separate properties rather
' than a keyed collection.
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities
''' <summary>
''' The arguments are the table name, the column name ID (matching the ID property below) and True;
''' nothing in this class reads them.
''' </summary>
<TableInfo("System_Settings", "ID", True)>
Public Class SystemSettingRecord
    Public Property SOSLink As String
    ''' <summary>
    ''' This is non-nullable, so an unset value is DateTime.MinValue rather than Nothing, unlike
    ''' LastCheckForUpgrades further down.
    ''' </summary>
    Public Property LastCitiesCorrectionsRefresh As DateTime
    Public Property ConsiderCommercialItemsAsWaybillItems As Boolean
    Public Property EnableAutoManifestingAfterPrinting As Boolean
    Public Property ShowReceiverPhonesOnLabels As Boolean
    Public Property ShieldEnabled As Boolean
    ''' <summary>
    ''' The four Shield values form min/max pairs for Exp and Dom as Singles, and nothing here
    ''' checks that a min does not exceed its max.
    ''' </summary>
    Public Property ShieldExpMaxValue As Single
    Public Property ShieldExpMinValue As Single
    Public Property ShieldDomMaxValue As Single
    Public Property ShieldDomMinValue As Single
    Public Property AccountRefreshMandatoryStatus As Boolean
    Public Property LastAccountDetailsRefresh As DateTime
    Public Property PrintingMode As Integer
    ''' <summary>
    ''' This is kept apart from Waybill_Copies; each is its own Integer defaulting to 0.
    ''' </summary>
    Public Property Waybill_ExtraCopies As Integer
    Public Property EntityDefaultWeightUnit As string
    Public Property CommercialInvoice_Copies As Integer
    Public Property ItemPrinter As String
    Public Property ItemForm As String
    Public Property EnableItemPrinting As Boolean
    Public Property PrintItemsUpOnSaving As Boolean
    Public Property UpgradeInProcess As Boolean
    Public Property AutoGenerateCommercialInvoice As Boolean
    Public Property AutoGenerateCommercialInvoiceForDOM As Boolean
    Public Property DisableAutoManifest As Boolean
    Public Property ScanToPrintVoiceField As String
    Public Property EnableVoice As Boolean
    Public Property QuickTourLink As String
    Public Property WhatNewLink As String
    Public Property IsShipperDepartmentRequired As Boolean
    Public Property QuadetroComSite As String
    Public Property AllowEditCommInvoice As Boolean
    Public Property SecurityManagementPassword As String
    Public Property GetLastTrackingUpdate As Boolean
    Public Property AlwaysPrintCommInvoice As Boolean
    Public Property Manifest_Copies As Integer
    Public Property IsShipperRefRequired As Boolean
    Public Property IsConsigneeRefRequired As Boolean
    Public Property IsShipmentRefRequired As Boolean
    Public Property ManifestToFile_EmailTo As String
    Public Property ManifestToFile_EmailSubject As String
    Public Property ManifestToFile_EmailBody As String
    Public Property Manifest_Printer As String
    Public Property Customer_Email As String
    Public Property ManifestPrintPrompt As Boolean
    Public Property Station_ID As String
    Public Property Country_Code As String
    Public Property Customer_AcctNo As String
    ''' <summary>
    ''' Nullable(Of ...) lets a missing registration or default weight stay Nothing instead of
    ''' becoming an empty Guid, DateTime.MinValue or 0.
    ''' </summary>
    Public Property Registration_GUID As Nullable(Of Guid)
    Public Property Registration_Date As Nullable(Of DateTime)
    Public Property Default_Wgt As Nullable(Of Single)
    Public Property Default_Unit As String
    Public Property Default_Currency As String
    Public Property Default_Commodity_Description As String
    Public Property Default_Pay_Method As String
    Public Property Waybill_Form As String
    Public Property Waybill_Copies As Integer
    Public Property Waybill_Printer As String
    Public Property Print_Prompt As Boolean
    Public Property Pickup_Prompt As Boolean
    Public Property CommInv_Prompt As Boolean
    Public Property Apply_Security As Boolean
    Public Property Internet_DUN As String
    Public Property Internet_LAN As Boolean
    Public Property DUN_UserName As String
    Public Property DUN_Password As String
    Public Property Use_DefaultProxy As Boolean
    Public Property Proxy_ServerName As String
    Public Property Domestic_Services As String
    ''' <summary>
    ''' The Exp and Dom stock limits are separate Integers defaulting to 0, and no bounds are
    ''' checked here.
    ''' </summary>
    Public Property MaxExpInStock As Integer
    Public Property MaxDomInStock As Integer
    Public Property KeepLastShipper As Boolean
    Public Property ReferenceRequired As Boolean
    Public Property DeletingPrintedWaybills As Boolean
    Public Property CheckSaveToAddress As Boolean
    Public Property WebServerName As String
    Public Property WebServerSecureConnection As Boolean
    ''' <summary>
    ''' This is nullable, unlike the two Last...Refresh timestamps, so "never checked" can be told
    ''' apart from a real time.
    ''' </summary>
    Public Property LastCheckForUpgrades As Nullable(Of DateTime)
    Public Property PromptPickupUponManifest As Boolean
    Public Property Default_VolUnit As String
    Public Property AutoUpgradeCheck As Boolean
    Public Property Def_Dom_Product As String
    Public Property Def_Exp_Product As String
    Public Property Manifest_Form As String
    Public Property PrintUponSaving As Boolean
    ''' <summary>
    ''' This matches the "ID" column name passed to TableInfo on the class.
    ''' </summary>
    Public Property ID As Integer
    Public Property DefaultDomService As String
    Public Property DefaultExpService As String
    Public Property ImportWayBillItems As Boolean
    ''' <summary>
    ''' This is a per-product text pair like DefaultExpService and DefaultDomService, and both
    ''' default to Nothing.
    ''' </summary>
    Public Property LimitationOfLiabilityEXP As String
    Public Property LimitationOfLiabilityDOM As String
End Class
End Namespace
