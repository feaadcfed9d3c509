Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Friend Class ErrorMessages

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ErrorMessages", GetType(ErrorMessages).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property AccountCountryMismatch() As String
            Get
                Return ResourceManager.GetString("AccountCountryMismatch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AccountNotApprovedARCC() As String
            Get
                Return ResourceManager.GetString("AccountNotApprovedARCC", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AccountNotApprovedThirdPartyDomestic() As String
            Get
                Return ResourceManager.GetString("AccountNotApprovedThirdPartyDomestic", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AccountNotApprovedThirdPartyExpress() As String
            Get
                Return ResourceManager.GetString("AccountNotApprovedThirdPartyExpress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AccountNotFound() As String
            Get
                Return ResourceManager.GetString("AccountNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AccountNotFoundWithValue() As String
            Get
                Return ResourceManager.GetString("AccountNotFoundWithValue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AccountNotUpdatedWarning() As String
            Get
                Return ResourceManager.GetString("AccountNotUpdatedWarning", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AccountNumberDoesNotSupportShieldService() As String
            Get
                Return ResourceManager.GetString("AccountNumberDoesNotSupportShieldService", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AddressBookReferenceEntry() As String
            Get
                Return ResourceManager.GetString("AddressBookReferenceEntry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AddressBookReferenceExists() As String
            Get
                Return ResourceManager.GetString("AddressBookReferenceExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AddressBookRestoreConfirmation() As String
            Get
                Return ResourceManager.GetString("AddressBookRestoreConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AddressCountryDoesNotExist() As String
            Get
                Return ResourceManager.GetString("AddressCountryDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AddressLine1MinLength() As String
            Get
                Return ResourceManager.GetString("AddressLine1MinLength", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AllPendingShipmentsShouldBeManifested() As String
            Get
                Return ResourceManager.GetString("AllPendingShipmentsShouldBeManifested", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AtLeastOneCondition() As String
            Get
                Return ResourceManager.GetString("AtLeastOneCondition", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AtLeastOneContact() As String
            Get
                Return ResourceManager.GetString("AtLeastOneContact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AtLeastOneExportFieldToSelect() As String
            Get
                Return ResourceManager.GetString("AtLeastOneExportFieldToSelect", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property BlockedAccount() As String
            Get
                Return ResourceManager.GetString("BlockedAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property BlockedAccountWithValue() As String
            Get
                Return ResourceManager.GetString("BlockedAccountWithValue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CancelPickupConfirmation() As String
            Get
                Return ResourceManager.GetString("CancelPickupConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotDeleteBuiltInGroup() As String
            Get
                Return ResourceManager.GetString("CannotDeleteBuiltInGroup", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotDeleteBuiltInUser() As String
            Get
                Return ResourceManager.GetString("CannotDeleteBuiltInUser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotDeleteDefaultAccount() As String
            Get
                Return ResourceManager.GetString("CannotDeleteDefaultAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotDeleteDefaultContact() As String
            Get
                Return ResourceManager.GetString("CannotDeleteDefaultContact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotDeleteDefaultContactForCompany() As String
            Get
                Return ResourceManager.GetString("CannotDeleteDefaultContactForCompany", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotDeleteDefaultShipper() As String
            Get
                Return ResourceManager.GetString("CannotDeleteDefaultShipper", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotDeleteGroupBecauseOfAssignedUsers() As String
            Get
                Return ResourceManager.GetString("CannotDeleteGroupBecauseOfAssignedUsers", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotManifestShipmentsWithErrors() As String
            Get
                Return ResourceManager.GetString("CannotManifestShipmentsWithErrors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotModifyBuiltInUser() As String
            Get
                Return ResourceManager.GetString("CannotModifyBuiltInUser", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotReinitializeForLoggedInUsers() As String
            Get
                Return ResourceManager.GetString("CannotReinitializeForLoggedInUsers", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotSaveAddressForSelectedAccount() As String
            Get
                Return ResourceManager.GetString("CannotSaveAddressForSelectedAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotSetAsDefaultShipper() As String
            Get
                Return ResourceManager.GetString("CannotSetAsDefaultShipper", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotSetDifferentCountryForDefaultShipper() As String
            Get
                Return ResourceManager.GetString("CannotSetDifferentCountryForDefaultShipper", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CannotUpgradeForLoggedInUsers() As String
            Get
                Return ResourceManager.GetString("CannotUpgradeForLoggedInUsers", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CheckForUpgrades() As String
            Get
                Return ResourceManager.GetString("CheckForUpgrades", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CityNameIsRequired() As String
            Get
                Return ResourceManager.GetString("CityNameIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CityNameOrPostCodeIsRequired() As String
            Get
                Return ResourceManager.GetString("CityNameOrPostCodeIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ClickToShip() As String
            Get
                Return ResourceManager.GetString("ClickToShip", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ClickToShipBuild() As String
            Get
                Return ResourceManager.GetString("ClickToShipBuild", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CloseOutlook() As String
            Get
                Return ResourceManager.GetString("CloseOutlook", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ClosingDateLessThanPickupDate() As String
            Get
                Return ResourceManager.GetString("ClosingDateLessThanPickupDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODCurrencyInDefaultCurrencyForDOM() As String
            Get
                Return ResourceManager.GetString("CODCurrencyInDefaultCurrencyForDOM", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODCurrencyInUSDForEXP() As String
            Get
                Return ResourceManager.GetString("CODCurrencyInUSDForEXP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODCurrencyNotAllowedForDestination() As String
            Get
                Return ResourceManager.GetString("CODCurrencyNotAllowedForDestination", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODCurrencyNotAllowedForOrigin() As String
            Get
                Return ResourceManager.GetString("CODCurrencyNotAllowedForOrigin", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODLimitErrorMessage() As String
            Get
                Return ResourceManager.GetString("CODLimitErrorMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODServiceIsRequired() As String
            Get
                Return ResourceManager.GetString("CODServiceIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODShipmentsNeedOnlineManifesting() As String
            Get
                Return ResourceManager.GetString("CODShipmentsNeedOnlineManifesting", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODValueShouldBeGreaterThanZero() As String
            Get
                Return ResourceManager.GetString("CODValueShouldBeGreaterThanZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CODValueShouldBeNumeric() As String
            Get
                Return ResourceManager.GetString("CODValueShouldBeNumeric", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CommodityExists() As String
            Get
                Return ResourceManager.GetString("CommodityExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConsiderFollowingErrors() As String
            Get
                Return ResourceManager.GetString("ConsiderFollowingErrors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ContactCustomerCare() As String
            Get
                Return ResourceManager.GetString("ContactCustomerCare", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CTSNoWritePermission() As String
            Get
                Return ResourceManager.GetString("CTSNoWritePermission", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CustomsCurrencyDoesNotExist() As String
            Get
                Return ResourceManager.GetString("CustomsCurrencyDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CustomsValueShouldBeGreaterThanZero() As String
            Get
                Return ResourceManager.GetString("CustomsValueShouldBeGreaterThanZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DatabasesCreation() As String
            Get
                Return ResourceManager.GetString("DatabasesCreation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DataSourceChange() As String
            Get
                Return ResourceManager.GetString("DataSourceChange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DataTableChange() As String
            Get
                Return ResourceManager.GetString("DataTableChange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DataTypesMismatch() As String
            Get
                Return ResourceManager.GetString("DataTypesMismatch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DefaultShipperWithRegisteredAccount() As String
            Get
                Return ResourceManager.GetString("DefaultShipperWithRegisteredAccount", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeleteShipmentConfirmation() As String
            Get
                Return ResourceManager.GetString("DeleteShipmentConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeletionConfirmation() As String
            Get
                Return ResourceManager.GetString("DeletionConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DOMStockInvalidNumbers() As String
            Get
                Return ResourceManager.GetString("DOMStockInvalidNumbers", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Done() As String
            Get
                Return ResourceManager.GetString("Done", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DSNError() As String
            Get
                Return ResourceManager.GetString("DSNError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DuplicatePickup() As String
            Get
                Return ResourceManager.GetString("DuplicatePickup", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EmailAddressRequired() As String
            Get
                Return ResourceManager.GetString("EmailAddressRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EmptyIOSSValueFound() As String
            Get
                Return ResourceManager.GetString("EmptyIOSSValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EODManifestConfirmation() As String
            Get
                Return ResourceManager.GetString("EODManifestConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EORIErrorMessage() As String
            Get
                Return ResourceManager.GetString("EORIErrorMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorConnectingToDatabase() As String
            Get
                Return ResourceManager.GetString("ErrorConnectingToDatabase", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ErrorConnectingToServer() As String
            Get
                Return ResourceManager.GetString("ErrorConnectingToServer", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExistingPickupForWaybillConfirmation() As String
            Get
                Return ResourceManager.GetString("ExistingPickupForWaybillConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExitApplicationAfterError() As String
            Get
                Return ResourceManager.GetString("ExitApplicationAfterError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExitConfirmation() As String
            Get
                Return ResourceManager.GetString("ExitConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportedFileOpeningConfirmation() As String
            Get
                Return ResourceManager.GetString("ExportedFileOpeningConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExporterTypeDoesNotExist() As String
            Get
                Return ResourceManager.GetString("ExporterTypeDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ExportTemplateExists() As String
            Get
                Return ResourceManager.GetString("ExportTemplateExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property EXPStockInvalidNumbers() As String
            Get
                Return ResourceManager.GetString("EXPStockInvalidNumbers", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FailedToObtainDOMStock() As String
            Get
                Return ResourceManager.GetString("FailedToObtainDOMStock", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FailedToObtainEXPStock() As String
            Get
                Return ResourceManager.GetString("FailedToObtainEXPStock", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileDoesNotExist() As String
            Get
                Return ResourceManager.GetString("FileDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FileLocationNotFound() As String
            Get
                Return ResourceManager.GetString("FileLocationNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FixWithShipmentEntry() As String
            Get
                Return ResourceManager.GetString("FixWithShipmentEntry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportWizardRelatedFieldsChangeImpact() As String
            Get
                Return ResourceManager.GetString("ImportWizardRelatedFieldsChangeImpact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportWizardRelatedFieldsChangetoNoneImpact() As String
            Get
                Return ResourceManager.GetString("ImportWizardRelatedFieldsChangetoNoneImpact", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property IncompleteSystemUpgrade() As String
            Get
                Return ResourceManager.GetString("IncompleteSystemUpgrade", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InsufficientStockRange() As String
            Get
                Return ResourceManager.GetString("InsufficientStockRange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidAWBScheme() As String
            Get
                Return ResourceManager.GetString("InvalidAWBScheme", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidCitiesToBeFixed() As String
            Get
                Return ResourceManager.GetString("InvalidCitiesToBeFixed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidCityName() As String
            Get
                Return ResourceManager.GetString("InvalidCityName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidConsigneeAddressForPaymentType() As String
            Get
                Return ResourceManager.GetString("InvalidConsigneeAddressForPaymentType", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidConsigneeCountry() As String
            Get
                Return ResourceManager.GetString("InvalidConsigneeCountry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidCountryCode() As String
            Get
                Return ResourceManager.GetString("InvalidCountryCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidDefaultDOMService() As String
            Get
                Return ResourceManager.GetString("InvalidDefaultDOMService", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidDefaultEXPService() As String
            Get
                Return ResourceManager.GetString("InvalidDefaultEXPService", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidExpirationDateInRequest() As String
            Get
                Return ResourceManager.GetString("InvalidExpirationDateInRequest", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidInvoiceDateFormat() As String
            Get
                Return ResourceManager.GetString("InvalidInvoiceDateFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidNotifyReceiverDelivery() As String
            Get
                Return ResourceManager.GetString("InvalidNotifyReceiverDelivery", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidNotifyReceiverShipping() As String
            Get
                Return ResourceManager.GetString("InvalidNotifyReceiverShipping", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidNotifyShipperDelivery() As String
            Get
                Return ResourceManager.GetString("InvalidNotifyShipperDelivery", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidNotifyShipperShipping() As String
            Get
                Return ResourceManager.GetString("InvalidNotifyShipperShipping", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidOldPassword() As String
            Get
                Return ResourceManager.GetString("InvalidOldPassword", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidProductGroupInRequest() As String
            Get
                Return ResourceManager.GetString("InvalidProductGroupInRequest", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidReceiverEmailAddress() As String
            Get
                Return ResourceManager.GetString("InvalidReceiverEmailAddress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidRequestBody() As String
            Get
                Return ResourceManager.GetString("InvalidRequestBody", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidShipperCountry() As String
            Get
                Return ResourceManager.GetString("InvalidShipperCountry", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidShipperEmailAddress() As String
            Get
                Return ResourceManager.GetString("InvalidShipperEmailAddress", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidShortCodeFormat() As String
            Get
                Return ResourceManager.GetString("InvalidShortCodeFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidState() As String
            Get
                Return ResourceManager.GetString("InvalidState", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidTaxPaid() As String
            Get
                Return ResourceManager.GetString("InvalidTaxPaid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidZipCode() As String
            Get
                Return ResourceManager.GetString("InvalidZipCode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidZipCodeOrService() As String
            Get
                Return ResourceManager.GetString("InvalidZipCodeOrService", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvalidZipCodeValue() As String
            Get
                Return ResourceManager.GetString("InvalidZipCodeValue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvoiceDateInvalidFormat() As String
            Get
                Return ResourceManager.GetString("InvoiceDateInvalidFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvoiceDateIsRequired() As String
            Get
                Return ResourceManager.GetString("InvoiceDateIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InvoiceNumberIsRequired() As String
            Get
                Return ResourceManager.GetString("InvoiceNumberIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LabelPrintingConfirmation() As String
            Get
                Return ResourceManager.GetString("LabelPrintingConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LookupReferenceDoesNotExist() As String
            Get
                Return ResourceManager.GetString("LookupReferenceDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ManifestFileEmailConfirmation() As String
            Get
                Return ResourceManager.GetString("ManifestFileEmailConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ManifestReportPrintingConfirmation() As String
            Get
                Return ResourceManager.GetString("ManifestReportPrintingConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ManifestSelectedShipmentsConfirmation() As String
            Get
                Return ResourceManager.GetString("ManifestSelectedShipmentsConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ManifestToFile() As String
            Get
                Return ResourceManager.GetString("ManifestToFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ManualShipmentNumberEntryRequired() As String
            Get
                Return ResourceManager.GetString("ManualShipmentNumberEntryRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MissingFieldsInRequest() As String
            Get
                Return ResourceManager.GetString("MissingFieldsInRequest", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MoreThanTenDays() As String
            Get
                Return ResourceManager.GetString("MoreThanTenDays", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MultipleDefaultContactSelected() As String
            Get
                Return ResourceManager.GetString("MultipleDefaultContactSelected", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MultipleWaybillsFound() As String
            Get
                Return ResourceManager.GetString("MultipleWaybillsFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Never() As String
            Get
                Return ResourceManager.GetString("Never", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NewConfirmationPasswordMismatch() As String
            Get
                Return ResourceManager.GetString("NewConfirmationPasswordMismatch", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NewShipmentFooterText() As String
            Get
                Return ResourceManager.GetString("NewShipmentFooterText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoAddressCountryValueFound() As String
            Get
                Return ResourceManager.GetString("NoAddressCountryValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoCustomsCurrencyValueFound() As String
            Get
                Return ResourceManager.GetString("NoCustomsCurrencyValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoDefaultContactSelected() As String
            Get
                Return ResourceManager.GetString("NoDefaultContactSelected", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoEmailClientInstalled() As String
            Get
                Return ResourceManager.GetString("NoEmailClientInstalled", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoExporterTypeValueFound() As String
            Get
                Return ResourceManager.GetString("NoExporterTypeValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoInvoiceDateValue() As String
            Get
                Return ResourceManager.GetString("NoInvoiceDateValue", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoLookupReferenceValueFound() As String
            Get
                Return ResourceManager.GetString("NoLookupReferenceValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoNotifyReceiverDeliveryValueFound() As String
            Get
                Return ResourceManager.GetString("NoNotifyReceiverDeliveryValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoNotifyReceiverShippingValueFound() As String
            Get
                Return ResourceManager.GetString("NoNotifyReceiverShippingValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoNotifyShipperDeliveryValueFound() As String
            Get
                Return ResourceManager.GetString("NoNotifyShipperDeliveryValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoNotifyShipperShippingValueFound() As String
            Get
                Return ResourceManager.GetString("NoNotifyShipperShippingValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NonServiceableConsigneeCity() As String
            Get
                Return ResourceManager.GetString("NonServiceableConsigneeCity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NonServiceableShprCity() As String
            Get
                Return ResourceManager.GetString("NonServiceableShprCity", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoODBCFound() As String
            Get
                Return ResourceManager.GetString("NoODBCFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoPrepaidStockAvailable() As String
            Get
                Return ResourceManager.GetString("NoPrepaidStockAvailable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoProductTypeValueFound() As String
            Get
                Return ResourceManager.GetString("NoProductTypeValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoReceiverCountryValueFound() As String
            Get
                Return ResourceManager.GetString("NoReceiverCountryValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoReceiverEmailAddressValueFound() As String
            Get
                Return ResourceManager.GetString("NoReceiverEmailAddressValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoRecordsToExport() As String
            Get
                Return ResourceManager.GetString("NoRecordsToExport", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoServicesValueFound() As String
            Get
                Return ResourceManager.GetString("NoServicesValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoShieldCurrencyValueFound() As String
            Get
                Return ResourceManager.GetString("NoShieldCurrencyValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoShipperCountryValueFound() As String
            Get
                Return ResourceManager.GetString("NoShipperCountryValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoShipperEmailAddressValueFound() As String
            Get
                Return ResourceManager.GetString("NoShipperEmailAddressValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoShortCodeValueFound() As String
            Get
                Return ResourceManager.GetString("NoShortCodeValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoStockAvailable() As String
            Get
                Return ResourceManager.GetString("NoStockAvailable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoTaxPaidValueFound() As String
            Get
                Return ResourceManager.GetString("NoTaxPaidValueFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoValuesAssignedForColumns() As String
            Get
                Return ResourceManager.GetString("NoValuesAssignedForColumns", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NShipmentsWillNotBeManifested() As String
            Get
                Return ResourceManager.GetString("NShipmentsWillNotBeManifested", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NumericValueRequired() As String
            Get
                Return ResourceManager.GetString("NumericValueRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NumericValueShouldExceedZero() As String
            Get
                Return ResourceManager.GetString("NumericValueShouldExceedZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ODBCDataSourceChange() As String
            Get
                Return ResourceManager.GetString("ODBCDataSourceChange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ODBCNotfound() As String
            Get
                Return ResourceManager.GetString("ODBCNotfound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OnlyAccountsOfTheSameNatureCanBeAdded() As String
            Get
                Return ResourceManager.GetString("OnlyAccountsOfTheSameNatureCanBeAdded", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PendingShipmentsManifestationConfirmation() As String
            Get
                Return ResourceManager.GetString("PendingShipmentsManifestationConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PhoneNumberFormatRequired() As String
            Get
                Return ResourceManager.GetString("PhoneNumberFormatRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PickupDateInTheFuture() As String
            Get
                Return ResourceManager.GetString("PickupDateInTheFuture", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PickupDateInThePast() As String
            Get
                Return ResourceManager.GetString("PickupDateInThePast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PickupTimeAfterClosureTime() As String
            Get
                Return ResourceManager.GetString("PickupTimeAfterClosureTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PickupTimeCannotBeInPast() As String
            Get
                Return ResourceManager.GetString("PickupTimeCannotBeInPast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PickupTimeClostTimeShouldBeSet() As String
            Get
                Return ResourceManager.GetString("PickupTimeClostTimeShouldBeSet", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PickupTimeGreaterThanClosingDate() As String
            Get
                Return ResourceManager.GetString("PickupTimeGreaterThanClosingDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PickupTimeWithin7Days() As String
            Get
                Return ResourceManager.GetString("PickupTimeWithin7Days", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PrintedShipmentCannotBeModified() As String
            Get
                Return ResourceManager.GetString("PrintedShipmentCannotBeModified", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PrintedShipmentCannotBeModifiedCreateNewOneConfirmation() As String
            Get
                Return ResourceManager.GetString("PrintedShipmentCannotBeModifiedCreateNewOneConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PrintedShipmentCannotBeReprinted() As String
            Get
                Return ResourceManager.GetString("PrintedShipmentCannotBeReprinted", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property PrintedShipmentModificationConfirmation() As String
            Get
                Return ResourceManager.GetString("PrintedShipmentModificationConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProductGroupIsRequired() As String
            Get
                Return ResourceManager.GetString("ProductGroupIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProductTypeDoesNotExist() As String
            Get
                Return ResourceManager.GetString("ProductTypeDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ProductTypeIsRequired() As String
            Get
                Return ResourceManager.GetString("ProductTypeIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReadyTimeEarlierThanMinimumLeadTime() As String
            Get
                Return ResourceManager.GetString("ReadyTimeEarlierThanMinimumLeadTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReadyTimeGreaterThanCutOffTime() As String
            Get
                Return ResourceManager.GetString("ReadyTimeGreaterThanCutOffTime", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReadyTimeOutsideEntityBusinessHours() As String
            Get
                Return ResourceManager.GetString("ReadyTimeOutsideEntityBusinessHours", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReadyTimeOutsideEntityBusinessWorkingDays() As String
            Get
                Return ResourceManager.GetString("ReadyTimeOutsideEntityBusinessWorkingDays", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReceiverCountryDoesNotExist() As String
            Get
                Return ResourceManager.GetString("ReceiverCountryDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReceiverEmailIsRequired() As String
            Get
                Return ResourceManager.GetString("ReceiverEmailIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RegistrationWizardExit() As String
            Get
                Return ResourceManager.GetString("RegistrationWizardExit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RegistrationWizardWelcomeNote() As String
            Get
                Return ResourceManager.GetString("RegistrationWizardWelcomeNote", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReinitializationConfirmation() As String
            Get
                Return ResourceManager.GetString("ReinitializationConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReportUnExpectedErrorConfirmation() As String
            Get
                Return ResourceManager.GetString("ReportUnExpectedErrorConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RequestExists() As String
            Get
                Return ResourceManager.GetString("RequestExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RequestExpired() As String
            Get
                Return ResourceManager.GetString("RequestExpired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RequiedFieldValuesMissing() As String
            Get
                Return ResourceManager.GetString("RequiedFieldValuesMissing", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RequiredField() As String
            Get
                Return ResourceManager.GetString("RequiredField", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RequiredToBeSelected() As String
            Get
                Return ResourceManager.GetString("RequiredToBeSelected", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property RequireIOSSFormat() As String
            Get
                Return ResourceManager.GetString("RequireIOSSFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SameScanToPrintKey() As String
            Get
                Return ResourceManager.GetString("SameScanToPrintKey", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SaveShipmentChangesConfirmation() As String
            Get
                Return ResourceManager.GetString("SaveShipmentChangesConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectAnExportTemplate() As String
            Get
                Return ResourceManager.GetString("SelectAnExportTemplate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectedAdditionalServiceIsNotSupportedAtDestination() As String
            Get
                Return ResourceManager.GetString("SelectedAdditionalServiceIsNotSupportedAtDestination", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectedServiceIsNotSupportedAtDestination() As String
            Get
                Return ResourceManager.GetString("SelectedServiceIsNotSupportedAtDestination", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectedShipmentsRelatedToManualDataEntryAccounts() As String
            Get
                Return ResourceManager.GetString("SelectedShipmentsRelatedToManualDataEntryAccounts", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ServiceDoesNotExist() As String
            Get
                Return ResourceManager.GetString("ServiceDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShieldCurrencyDoesNotExist() As String
            Get
                Return ResourceManager.GetString("ShieldCurrencyDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShieldValueOutOfShieldRange() As String
            Get
                Return ResourceManager.GetString("ShieldValueOutOfShieldRange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipmentEntryAddCaseTitle() As String
            Get
                Return ResourceManager.GetString("ShipmentEntryAddCaseTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipmentEntryEditCaseTitle() As String
            Get
                Return ResourceManager.GetString("ShipmentEntryEditCaseTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipmentNumberExists() As String
            Get
                Return ResourceManager.GetString("ShipmentNumberExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipmentNumberOutOfPrepaidStockRange() As String
            Get
                Return ResourceManager.GetString("ShipmentNumberOutOfPrepaidStockRange", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipmentPricingDetails() As String
            Get
                Return ResourceManager.GetString("ShipmentPricingDetails", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipperConsigneeCountriesShouldBeDifferentForEXPShipments() As String
            Get
                Return ResourceManager.GetString("ShipperConsigneeCountriesShouldBeDifferentForEXPShipments", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipperConsigneeCountriesShouldBeTheSameForDOMShipments() As String
            Get
                Return ResourceManager.GetString("ShipperConsigneeCountriesShouldBeTheSameForDOMShipments", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipperCountryDoesNotExist() As String
            Get
                Return ResourceManager.GetString("ShipperCountryDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipperEmailIsRequired() As String
            Get
                Return ResourceManager.GetString("ShipperEmailIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipperReferenceExists() As String
            Get
                Return ResourceManager.GetString("ShipperReferenceExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShipperReferenceIsRequired() As String
            Get
                Return ResourceManager.GetString("ShipperReferenceIsRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShortCodeFormatInvalid() As String
            Get
                Return ResourceManager.GetString("ShortCodeFormatInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShortCodeInvalid() As String
            Get
                Return ResourceManager.GetString("ShortCodeInvalid", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShortCodeRequired() As String
            Get
                Return ResourceManager.GetString("ShortCodeRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ShortCodeValidationFailed() As String
            Get
                Return ResourceManager.GetString("ShortCodeValidationFailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SpecifiedProductDoesNotSupportShieldService() As String
            Get
                Return ResourceManager.GetString("SpecifiedProductDoesNotSupportShieldService", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SystemInUpgrade() As String
            Get
                Return ResourceManager.GetString("SystemInUpgrade", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SystemSettingsFileNotFound() As String
            Get
                Return ResourceManager.GetString("SystemSettingsFileNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TaxAmountHint() As String
            Get
                Return ResourceManager.GetString("TaxAmountHint", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TaxAmountShouldBeGreaterThanZero() As String
            Get
                Return ResourceManager.GetString("TaxAmountShouldBeGreaterThanZero", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TextOrNumberConditionsOnly() As String
            Get
                Return ResourceManager.GetString("TextOrNumberConditionsOnly", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TrackingIntervalError() As String
            Get
                Return ResourceManager.GetString("TrackingIntervalError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnSupportedDBEngine() As String
            Get
                Return ResourceManager.GetString("UnSupportedDBEngine", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UnSupportedMode() As String
            Get
                Return ResourceManager.GetString("UnSupportedMode", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UpgradeConfirmation() As String
            Get
                Return ResourceManager.GetString("UpgradeConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UpgradeRequired() As String
            Get
                Return ResourceManager.GetString("UpgradeRequired", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UserGroupExists() As String
            Get
                Return ResourceManager.GetString("UserGroupExists", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValueCannotBeEmpty() As String
            Get
                Return ResourceManager.GetString("ValueCannotBeEmpty", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValueCannotBeInThePast() As String
            Get
                Return ResourceManager.GetString("ValueCannotBeInThePast", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValueCannotBeNonNumeric() As String
            Get
                Return ResourceManager.GetString("ValueCannotBeNonNumeric", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValueInvalidEmailFormat() As String
            Get
                Return ResourceManager.GetString("ValueInvalidEmailFormat", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ValueInvalidPhoneNumberCharacters() As String
            Get
                Return ResourceManager.GetString("ValueInvalidPhoneNumberCharacters", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WaybillNotFound() As String
            Get
                Return ResourceManager.GetString("WaybillNotFound", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WaybillSavedWithErrors() As String
            Get
                Return ResourceManager.GetString("WaybillSavedWithErrors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WeightLimitMaxKG() As String
            Get
                Return ResourceManager.GetString("WeightLimitMaxKG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WeightLimitMaxLB() As String
            Get
                Return ResourceManager.GetString("WeightLimitMaxLB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WeightLimitMinKG() As String
            Get
                Return ResourceManager.GetString("WeightLimitMinKG", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WeightLimitMinLB() As String
            Get
                Return ResourceManager.GetString("WeightLimitMinLB", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ZipCodeIsRequired() As String
            Get
                Return ResourceManager.GetString("ZipCodeIsRequired", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
