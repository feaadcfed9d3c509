''' <summary>
''' Maps fixed resource keys to localized text from the ErrorMessages resource set compiled into the
''' running assembly. Each private constant holds a key string. Each shared read-only property
''' passes its constant to the String overload of GetErrorMessage, which opens a ResourceManager and
''' looks the key up under the culture named by SelectedLanguage.Code. The ErrorCode overload and
''' GetErrorMessages handle codes built elsewhere: they look up each code, fill in its arguments
''' with String.Format when there are any, and join the results one per line. Nothing is cached, so
''' every read repeats the lookup with the culture in effect at that moment.
''' </summary>
Friend Class ResourcesHelper
    ''' <summary>
    ''' These constants are resource keys, not display text. A lookup finds text only when the
    ''' ErrorMessages resources hold an entry with exactly this string. If a value changes without a
    ''' matching change to the resource entry, GetString returns Nothing instead of text.
    ''' </summary>
    Const DeletionConfirmation As String = "DeletionConfirmation"
    Const ClickToShip As String = "ClickToShip"
    Const SameScanToPrintKey As String = "SameScanToPrintKey"
    Const Never As String = "Never"
    Const CheckForUpgrades As String = "CheckForUpgrades"
    Const UpgradeConfirmation As String = "UpgradeConfirmation"
    Const DatabasesCreation As String = "DatabasesCreation"
    Const RegistrationWizardExit As String = "RegistrationWizardExit"
    Const RegistrationWizardWelcomeNote As String = "RegistrationWizardWelcomeNote"

    ''' <summary>
    ''' Constants declared with no access modifier are private to this class. Code outside can reach
    ''' the text only through the properties below or by passing a key to GetErrorMessage directly.
    ''' </summary>
    Const NoODBCFound As String = "NoODBCFound"
    Const ODBCNotfound As String = "ODBCNotfound"
    Const WaybillNotFound As String = "WaybillNotFound"
    Const MultipleWaybillsFound As String = "MultipleWaybillsFound"
    Const WaybillSavedWithErrors As String = "WaybillSavedWithErrors"
    Const FixWithShipmentEntry As String = "FixWithShipmentEntry"
    Const CannotUpgradeForLoggedInUsers As String = "CannotUpgradeForLoggedInUsers"
    Const InvalidCitiesToBeFixed As String = "InvalidCitiesToBeFixed"
    Const DefaultShipperWithRegisteredAccount As String = "DefaultShipperWithRegisteredAccount"
    Const CannotDeleteDefaultContact As String = "CannotDeleteDefaultContact"
    Const AtLeastOneContact As String = "AtLeastOneContact"
    Const NoDefaultContactSelected As String = "NoDefaultContactSelected"
    Const MultipleDefaultContactSelected As String = "MultipleDefaultContactSelected"
    ''' <summary>
    ''' The key value is spelled differently from the constant's name. GetString uses the string
    ''' value, so the resource entry must be spelled exactly as it is here, not as the constant is
    ''' named.
    ''' </summary>
    Const SelectAnExportTemplate As String = "SelectAnExportTemplte"
    Const CTSNoWritePermission As String = "CTSNoWritePermission"
    Const ExportTemplateExists As String = "ExportTemplateExists"
    ''' <summary>
    ''' This value starts with a lowercase letter. ResourceManager matches keys case-sensitively
    ''' unless IgnoreCase is set, and nothing in this class sets it. The resource entry must
    ''' therefore use this exact casing.
    ''' </summary>
    Const FileLocationNotFound As String = "fileLocationNotFound"
    Const AtLeastOneExportFieldToSelect As String = "AtLeastOneExportFieldToSelect"
    Const BlockedAccount As String = "BlockedAccount"
    Const DuplicatePickup As String = "DuplicatePickup"
    Const CommodityExists As String = "CommodityExists"
    Const ShipperReferenceExists As String = "ShipperReferenceExists"
    Const AccountCountryMismatch As String = "AccountCountryMismatch"
    Const RequiredField As String = "RequiredField"
    Const RequestExists As String = "RequestExists"
    Const InvalidOldPassword As String = "InvalidOldPassword"
    Const NewConfirmationPasswordMismatch As String = "NewConfirmationPasswordMismatch"
    Const UserGroupExists As String = "UserGroupExists"
    Const CannotModifyBuiltInUser As String = "CannotModifyBuiltInUser"
    Const CannotDeleteBuiltInUser As String = "CannotDeleteBuiltInUser"
    Const CannotDeleteBuiltInGroup As String = "CannotDeleteBuiltInGroup"
    Const CannotDeleteGroupBecauseOfAssignedUsers As String = "CannotDeleteGroupBecauseOfAssignedUsers"
    Const ImportWizardRelatedFieldsChangeImpact = "ImportWizardRelatedFieldsChangeImpact"
    Const ImportWizardRelatedFieldsChangetoNoneImpact = "ImportWizardRelatedFieldsChangetoNoneImpact"
    Const RequiedFieldValuesMissing = "RequiedFieldValuesMissing"
    Const DataTypesMismatch = "DataTypesMismatch"
    Const AtLeastOneCondition = "AtLeastOneCondition"
    Const TextOrNumberConditionsOnly = "TextOrNumberConditionsOnly"
    Const DataSourceChange = "DataSourceChange"
    Const ODBCDataSourceChange = "ODBCDataSourceChange"
    Const DSNError = "DSNError"
    Const DataTableChange = "DataTableChange"
    Const CloseOutlook As String = "CloseOutlook"
    Const ErrorConnectingToServer As String = "ErrorConnectingToServer"
    Const RequiredToBeSelected As String = "RequiredToBeSelected"

    Const SystemSettingsFileNotFound As String = "SystemSettingsFileNotFound"
    Const UnSupportedDBEngine As String = "UnSupportedDBEngine"
    Const UnSupportedMode As String = "UnSupportedMode"
    Const SystemInUpgrade As String = "SystemInUpgrade"
    Const UpgradeRequired As String = "UpgradeRequired"
    Const MoreThanTenDays As String = "MoreThanTenDays"
    Const IncompleteSystemUpgrade As String = "IncompleteSystemUpgrade"
    Const NumericValueShouldExceedZero As String = "NumericValueShouldExceedZero"
    Const PhoneNumberFormatRequired As String = "PhoneNumberFormatRequired"
    ''' <summary>
    ''' The LB and KG variants are separate entries, and the same holds for the minimum pair further
    ''' down. The caller picks the one that matches the unit in use, because this class performs no
    ''' unit conversion.
    ''' </summary>
    Const WeightLimitMaxLB As String = "WeightLimitMaxLB"
    Const WeightLimitMaxKG As String = "WeightLimitMaxKG"
    Const NumericValueRequired As String = "NumericValueRequired"
    Const FileDoesNotExist As String = "FileDoesNotExist"

    Const AccountNotApprovedThirdPartyExpress As String = "AccountNotApprovedThirdPartyExpress"
    Const AccountNotApprovedThirdPartyDomestic As String = "AccountNotApprovedThirdPartyDomestic"
    Const AccountNotApprovedARCC As String = "AccountNotApprovedARCC"
    Const PickupTimeGreaterThanClosingDate As String = "PickupTimeGreaterThanClosingDate"
    Const EmailAddressRequired As String = "EmailAddressRequired"

    Const WeightLimitMinKG As String = "WeightLimitMinKG"
    Const WeightLimitMinLB As String = "WeightLimitMinLB"

    Const PrintedShipmentCannotBeModified As String = "PrintedShipmentCannotBeModified"
    Const PrintedShipmentCannotBeReprinted As String = "PrintedShipmentCannotBeReprinted"
    ''' <summary>
    ''' Titles and footer text go through the same lookup path as the error texts, so they switch
    ''' language together with them whenever SelectedLanguage.Code changes.
    ''' </summary>
    Const ShipmentEntryEditCaseTitle As String = "ShipmentEntryEditCaseTitle"
    Const ShipmentEntryAddCaseTitle As String = "ShipmentEntryAddCaseTitle"
    Const NewShipmentFooterText As String = "NewShipmentFooterText"

    Const PrintedShipmentModificationConfirmation As String = "PrintedShipmentModificationConfirmation"
    Const ShipmentPricingDetails As String = "ShipmentPricingDetails"
    Const SaveShipmentChangesConfirmation As String = "SaveShipmentChangesConfirmation"
    Const ExistingPickupForWaybillConfirmation As String = "ExistingPickupForWaybillConfirmation"
    Const LabelPrintingConfirmation As String = "LabelPrintingConfirmation"
    Const DeleteShipmentConfirmation As String = "DeleteShipmentConfirmation"
    Const AccountNotUpdatedWarning As String = "AccountNotUpdatedWarning"
    Const PendingShipmentsManifestationConfirmation As String = "PendingShipmentsManifestationConfirmation"
    Const ExitConfirmation As String = "ExitConfirmation"
    Const InvalidDefaultDOMService As String = "InvalidDefaultDOMService"
    Const InvalidDefaultEXPService As String = "InvalidDefaultEXPService"
    Const ConsiderFollowingErrors As String = "ConsiderFollowingErrors"
    Const NoRecordsToExport As String = "NoRecordsToExport"
    Const ExportedFileOpeningConfirmation As String = "ExportedFileOpeningConfirmation"
    Const ManualShipmentNumberEntryRequired As String = "ManualShipmentNumberEntryRequired"
    Const InsufficientStockRange As String = "InsufficientStockRange"
    Const AddressBookRestoreConfirmation As String = "AddressBookRestoreConfirmation"
    Const AddressBookReferenceEntry As String = "AddressBookReferenceEntry"
    Const PrintedShipmentCannotBeModifiedCreateNewOneConfirmation As String = "PrintedShipmentCannotBeModifiedCreateNewOneConfirmation"
    Const SelectedShipmentsRelatedToManualDataEntryAccounts As String = "SelectedShipmentsRelatedToManualDataEntryAccounts"
    Const EODManifestConfirmation As String = "EODManifestConfirmation"
    Const NShipmentsWillNotBeManifested As String = "NShipmentsWillNotBeManifested"
    Const CannotManifestShipmentsWithErrors As String = "CannotManifestShipmentsWithErrors"
    Const ManifestSelectedShipmentsConfirmation As String = "ManifestSelectedShipmentsConfirmation"
    Const ManifestReportPrintingConfirmation As String = "ManifestReportPrintingConfirmation"
    Const ManifestFileEmailConfirmation As String = "ManifestFileEmailConfirmation"
    Const NoEmailClientInstalled As String = "NoEmailClientInstalled"
    Const TrackingIntervalError As String = "TrackingIntervalError"
    Const CancelPickupConfirmation As String = "CancelPickupConfirmation"
    Const CannotReinitializeForLoggedInUsers As String = "CannotReinitializeForLoggedInUsers"
    Const ReinitializationConfirmation As String = "ReinitializationConfirmation"

    Const AllPendingShipmentsShouldBeManifested As String = "AllPendingShipmentsShouldBeManifested"
    Const ReportUnExpectedErrorConfirmation As String = "ReportUnExpectedErrorConfirmation"
    Const ExitApplicationAfterError As String = "ExitApplicationAfterError"
    ''' <summary>
    ''' Short keys such as Done and Never share one flat key space with every error text in
    ''' ErrorMessages. Each string must be unique across the whole set, or two properties would
    ''' return the same entry.
    ''' </summary>
    Const Done As String = "Done"
    Const ClickToShipBuild As String = "ClickToShipBuild"

    Const AddressLine1MinLength As String = "AddressLine1MinLength"

    Const RequireIOSSFormat As String = "RequireIOSSFormat"
    Const ManifestToFile As String = "ManifestToFile"
    Const CODShipmentsNeedOnlineManifesting As String = "CODShipmentsNeedOnlineManifesting"
    Const TaxAmountHint As String = "TaxAmountHint"

    ''' <summary>
    ''' These four values carry suffixes that their constant names lack. To find the matching
    ''' resource entry, search by the quoted value, not by the constant or property name.
    ''' </summary>
    Const NonServiceableShpr As String = "NonServiceableShprCity"
    Const NonServiceableConsignee As String = "NonServiceableConsigneeCity"
    Const CODLimitMessage As String = "CODLimitErrorMessage"
    Const EORIMessage As String = "EORIErrorMessage"

    Const ShortCodeRequired As String = "ShortCodeRequired"
    Const ShortCodeFormatInvalid As String = "ShortCodeFormatInvalid"


    ''' <summary>
    ''' Every property in this class has this shape: no backing field, and its constant forwarded to
    ''' the String overload. Adding a message takes three steps: add a constant, add a resource
    ''' entry under that exact key, and add a property like this one. Each read creates new
    ''' ResourceManager and CultureInfo instances, so reading a property inside a loop repeats the
    ''' whole lookup. Concurrent reads share no state in this class.
    ''' </summary>
    Friend Shared ReadOnly Property ClickToShipMessage() As String
        Get
            Return GetErrorMessage(ClickToShip)
        End Get
    End Property

    ''' <summary>
    ''' Callers reach this text through the property name exactly as it is spelled here, which
    ''' differs from the spelling of the constant it reads.
    ''' </summary>
    Friend Shared ReadOnly Property DeletetionConfirmationMessage() As String
        Get
            Return GetErrorMessage(DeletionConfirmation)
        End Get
    End Property
    Friend Shared ReadOnly Property SameScanToPrintKeyMessage() As String
        Get
            Return GetErrorMessage(SameScanToPrintKey)
        End Get
    End Property
    Friend Shared ReadOnly Property NeverMessage() As String
        Get
            Return GetErrorMessage(Never)
        End Get
    End Property
    Friend Shared ReadOnly Property CheckForUpgradesMessage() As String
        Get
            Return GetErrorMessage(CheckForUpgrades)
        End Get
    End Property

    Friend Shared ReadOnly Property UpgradeConfirmationMessage() As String
        Get
            Return GetErrorMessage(UpgradeConfirmation)
        End Get
    End Property
    Friend Shared ReadOnly Property DatabasesCreationMessage() As String
        Get
            Return GetErrorMessage(DatabasesCreation)
        End Get
    End Property
    Friend Shared ReadOnly Property RegistrationWizardExitMessage() As String
        Get
            Return GetErrorMessage(RegistrationWizardExit)
        End Get
    End Property
    Friend Shared ReadOnly Property RegistrationWizardWelcomeNoteMessage() As String
        Get
            Return GetErrorMessage(RegistrationWizardWelcomeNote)
        End Get
    End Property
    Friend Shared ReadOnly Property NoODBCFoundMessage() As String
        Get
            Return GetErrorMessage(NoODBCFound)
        End Get
    End Property
    ''' <summary>
    ''' This reads ODBCNotfound, whose value has a lowercase f. It is a separate key from
    ''' NoODBCFound above, so each needs its own resource entry.
    ''' </summary>
    Friend Shared ReadOnly Property ODBCNotFoundMessage() As String
        Get
            Return GetErrorMessage(ODBCNotfound)
        End Get
    End Property
    Friend Shared ReadOnly Property WaybillNotFoundMessage() As String
        Get
            Return GetErrorMessage(WaybillNotFound)
        End Get
    End Property
    Friend Shared ReadOnly Property MultipleWaybillsFoundMessage() As String
        Get
            Return GetErrorMessage(MultipleWaybillsFound)
        End Get
    End Property
    Friend Shared ReadOnly Property WaybillSavedWithErrorsMessage() As String
        Get
            Return GetErrorMessage(WaybillSavedWithErrors)
        End Get
    End Property
    Friend Shared ReadOnly Property FixWithShipmentEntryMessage() As String
        Get
            Return GetErrorMessage(FixWithShipmentEntry)
        End Get
    End Property
    Friend Shared ReadOnly Property CannotUpgradeForLoggedInUsersMessage() As String
        Get
            Return GetErrorMessage(CannotUpgradeForLoggedInUsers)
        End Get
    End Property
    Friend Shared ReadOnly Property InvalidCitiesToBeFixedMessage() As String
        Get
            Return GetErrorMessage(InvalidCitiesToBeFixed)
        End Get
    End Property
    Friend Shared ReadOnly Property DefaultShipperWithRegisteredAccountMessage() As String
        Get
            Return GetErrorMessage(DefaultShipperWithRegisteredAccount)
        End Get
    End Property
    Friend Shared ReadOnly Property CannotDeleteDefaultContactMessage() As String
        Get
            Return GetErrorMessage(CannotDeleteDefaultContact)
        End Get
    End Property
    Friend Shared ReadOnly Property AtLeastOneContactMessage() As String
        Get
            Return GetErrorMessage(AtLeastOneContact)
        End Get
    End Property
    Friend Shared ReadOnly Property NoDefaultContactSelectedMessage() As String
        Get
            Return GetErrorMessage(NoDefaultContactSelected)
        End Get
    End Property

    Friend Shared ReadOnly Property MultipleDefaultContactSelectedMessage() As String
        Get
            Return GetErrorMessage(MultipleDefaultContactSelected)
        End Get
    End Property
    Friend Shared ReadOnly Property SelectAnExportTemplateMessage() As String
        Get
            Return GetErrorMessage(SelectAnExportTemplate)
        End Get
    End Property
    Friend Shared ReadOnly Property FileLocationNotFoundMessage() As String
        Get
            Return GetErrorMessage(FileLocationNotFound)
        End Get
    End Property
    Friend Shared ReadOnly Property ExportTemplateExistsMessage() As String
        Get
            Return GetErrorMessage(ExportTemplateExists)
        End Get
    End Property
    Friend Shared ReadOnly Property CTSNoWritePermissionMessage() As String
        Get
            Return GetErrorMessage(CTSNoWritePermission)
        End Get
    End Property
    Friend Shared ReadOnly Property AtLeastOneExportFieldToSelectMessage() As String
        Get
            Return GetErrorMessage(AtLeastOneExportFieldToSelect)
        End Get
    End Property
    Friend Shared ReadOnly Property BlockedAccountMessage() As String
        Get
            Return GetErrorMessage(BlockedAccount)
        End Get
    End Property
    Friend Shared ReadOnly Property DuplicatePickupMessage() As String
        Get
            Return GetErrorMessage(DuplicatePickup)
        End Get
    End Property
    Friend Shared ReadOnly Property CommodityExistsMessage() As String
        Get
            Return GetErrorMessage(CommodityExists)
        End Get
    End Property

    Friend Shared ReadOnly Property ShipperReferenceExistsMessage() As String
        Get
            Return GetErrorMessage(ShipperReferenceExists)
        End Get
    End Property

    Friend Shared ReadOnly Property AccountCountryMismatchMessage() As String
        Get
            Return GetErrorMessage(AccountCountryMismatch)
        End Get
    End Property

    Friend Shared ReadOnly Property RequiredFieldMessage() As String
        Get
            Return GetErrorMessage(RequiredField)
        End Get
    End Property

    Friend Shared ReadOnly Property RequestExistsMessage() As String
        Get
            Return GetErrorMessage(RequestExists)
        End Get
    End Property

    Friend Shared ReadOnly Property NewConfirmationPasswordMismatchMessage() As String
        Get
            Return GetErrorMessage(NewConfirmationPasswordMismatch)
        End Get
    End Property

    Friend Shared ReadOnly Property InvalidOldPasswordMessage() As String
        Get
            Return GetErrorMessage(InvalidOldPassword)
        End Get
    End Property

    Friend Shared ReadOnly Property UserGroupExistsMessage() As String
        Get
            Return GetErrorMessage(UserGroupExists)
        End Get
    End Property

    Friend Shared ReadOnly Property CannotModifyBuiltInUserMessage() As String
        Get
            Return GetErrorMessage(CannotModifyBuiltInUser)
        End Get
    End Property

    Friend Shared ReadOnly Property CannotDeleteBuiltInUserMessage() As String
        Get
            Return GetErrorMessage(CannotDeleteBuiltInUser)
        End Get
    End Property

    Friend Shared ReadOnly Property CannotDeleteBuiltInGroupMessage() As String
        Get
            Return GetErrorMessage(CannotDeleteBuiltInGroup)
        End Get
    End Property

    Friend Shared ReadOnly Property CannotDeleteGroupBecauseOfAssignedUsersMessage() As String
        Get
            Return GetErrorMessage(CannotDeleteGroupBecauseOfAssignedUsers)
        End Get
    End Property

    Friend Shared ReadOnly Property ImportWizardRelatedFieldsChangeImpactMessage() As String
        Get
            Return GetErrorMessage(ImportWizardRelatedFieldsChangeImpact)
        End Get
    End Property

    Friend Shared ReadOnly Property ImportWizardRelatedFieldsChangetoNoneImpactMessage() As String
        Get
            Return GetErrorMessage(ImportWizardRelatedFieldsChangetoNoneImpact)
        End Get
    End Property

    ''' <summary>
    ''' The property, the constant and the key string all share this spelling. Renaming any one of
    ''' them means updating the others and the resource entry together.
    ''' </summary>
    Friend Shared ReadOnly Property RequiedFieldValuesMissingMessage() As String
        Get
            Return GetErrorMessage(RequiedFieldValuesMissing)
        End Get
    End Property

    Friend Shared ReadOnly Property DataTypesMismatchMessage() As String
        Get
            Return GetErrorMessage(DataTypesMismatch)
        End Get
    End Property

    Friend Shared ReadOnly Property AtLeastOneConditionMessage() As String
        Get
            Return GetErrorMessage(AtLeastOneCondition)
        End Get
    End Property

    Friend Shared ReadOnly Property TextOrNumberConditionsOnlyMessage() As String
        Get
            Return GetErrorMessage(TextOrNumberConditionsOnly)
        End Get
    End Property

    Friend Shared ReadOnly Property DataSourceChangeMessage() As String
        Get
            Return GetErrorMessage(DataSourceChange)
        End Get
    End Property

    Friend Shared ReadOnly Property ODBCDataSourceChangeMessage() As String
        Get
            Return GetErrorMessage(ODBCDataSourceChange)
        End Get
    End Property

    Friend Shared ReadOnly Property DSNErrorMessage() As String
        Get
            Return GetErrorMessage(DSNError)
        End Get
    End Property


    Friend Shared ReadOnly Property DataTableChangeMessage() As String
        Get
            Return GetErrorMessage(DataTableChange)
        End Get
    End Property

    Friend Shared ReadOnly Property CloseOutlookMessage() As String
        Get
            Return GetErrorMessage(CloseOutlook)
        End Get
    End Property

    Friend Shared ReadOnly Property ErrorConnectingToServerMessage() As String
        Get
            Return GetErrorMessage(ErrorConnectingToServer)
        End Get
    End Property

    Friend Shared ReadOnly Property RequiredToBeSelectedMessage() As String
        Get
            Return GetErrorMessage(RequiredToBeSelected)
        End Get
    End Property

    Friend Shared ReadOnly Property SystemSettingsFileNotFoundMessage() As String
        Get
            Return GetErrorMessage(SystemSettingsFileNotFound)
        End Get
    End Property

    Friend Shared ReadOnly Property UnSupportedDBEngineMessage() As String
        Get
            Return GetErrorMessage(UnSupportedDBEngine)
        End Get
    End Property

    Friend Shared ReadOnly Property UnSupportedModeMessage() As String
        Get
            Return GetErrorMessage(UnSupportedMode)
        End Get
    End Property

    Friend Shared ReadOnly Property SystemInUpgradeMessage() As String
        Get
            Return GetErrorMessage(SystemInUpgrade)
        End Get
    End Property


    Friend Shared ReadOnly Property UpgradeRequiredMessage() As String
        Get
            Return GetErrorMessage(UpgradeRequired)
        End Get
    End Property

    Friend Shared ReadOnly Property MoreThanTenDaysMessage() As String
        Get
            Return GetErrorMessage(MoreThanTenDays)
        End Get
    End Property

    Friend Shared ReadOnly Property IncompleteSystemUpgradeMessage() As String
        Get
            Return GetErrorMessage(IncompleteSystemUpgrade)
        End Get
    End Property

    Friend Shared ReadOnly Property NumericValueShouldExceedZeroMessage() As String
        Get
            Return GetErrorMessage(NumericValueShouldExceedZero)
        End Get
    End Property
    Friend Shared ReadOnly Property PhoneNumberFormatRequiredMessage() As String
        Get
            Return GetErrorMessage(PhoneNumberFormatRequired)
        End Get
    End Property

    Friend Shared ReadOnly Property WeightLimitMaxLBMessage() As String
        Get
            Return GetErrorMessage(WeightLimitMaxLB)
        End Get
    End Property

    Friend Shared ReadOnly Property WeightLimitMaxKGMessage() As String
        Get
            Return GetErrorMessage(WeightLimitMaxKG)
        End Get
    End Property
    Friend Shared ReadOnly Property NumericValueRequiredMessage() As String
        Get
            Return GetErrorMessage(NumericValueRequired)
        End Get
    End Property
    Friend Shared ReadOnly Property FileDoesNotExistMessage() As String
        Get
            Return GetErrorMessage(FileDoesNotExist)
        End Get
    End Property


    Friend Shared ReadOnly Property AccountNotApprovedThirdPartyExpressMessage() As String
        Get
            Return GetErrorMessage(AccountNotApprovedThirdPartyExpress)
        End Get
    End Property
    Friend Shared ReadOnly Property AccountNotApprovedThirdPartyDomesticMessage() As String
        Get
            Return GetErrorMessage(AccountNotApprovedThirdPartyDomestic)
        End Get
    End Property

    Friend Shared ReadOnly Property AccountNotApprovedARCCMessage() As String
        Get
            Return GetErrorMessage(AccountNotApprovedARCC)
        End Get
    End Property

    Friend Shared ReadOnly Property PickupTimeGreaterThanClosingDateMessage() As String
        Get
            Return GetErrorMessage(PickupTimeGreaterThanClosingDate)
        End Get
    End Property
    Friend Shared ReadOnly Property EmailAddressRequiredMessage() As String
        Get
            Return GetErrorMessage(EmailAddressRequired)
        End Get
    End Property

    Friend Shared ReadOnly Property WeightLimitMinKGMessage() As String
        Get
            Return GetErrorMessage(WeightLimitMinKG)
        End Get
    End Property

    Friend Shared ReadOnly Property WeightLimitMinLBMessage() As String
        Get
            Return GetErrorMessage(WeightLimitMinLB)
        End Get
    End Property


    Friend Shared ReadOnly Property PrintedShipmentCannotBeModifiedMessage() As String
        Get
            Return GetErrorMessage(PrintedShipmentCannotBeModified)
        End Get
    End Property

    Friend Shared ReadOnly Property PrintedShipmentCannotBeReprintedMessage() As String
        Get
            Return GetErrorMessage(PrintedShipmentCannotBeReprinted)
        End Get
    End Property

    Friend Shared ReadOnly Property ShipmentEntryEditCaseTitleMessage() As String
        Get
            Return GetErrorMessage(ShipmentEntryEditCaseTitle)
        End Get
    End Property

    Friend Shared ReadOnly Property ShipmentEntryAddCaseTitleMessage() As String
        Get
            Return GetErrorMessage(ShipmentEntryAddCaseTitle)
        End Get
    End Property
    Friend Shared ReadOnly Property NewShipmentFooterTextMessage() As String
        Get
            Return GetErrorMessage(NewShipmentFooterText)
        End Get
    End Property

    Friend Shared ReadOnly Property PrintedShipmentModificationConfirmationMessage() As String
        Get
            Return GetErrorMessage(PrintedShipmentModificationConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property ShipmentPricingDetailsMessage() As String
        Get
            Return GetErrorMessage(ShipmentPricingDetails)
        End Get
    End Property

    Friend Shared ReadOnly Property SaveShipmentChangesConfirmationMessage() As String
        Get
            Return GetErrorMessage(SaveShipmentChangesConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property ExistingPickupForWaybillConfirmationMessage() As String
        Get
            Return GetErrorMessage(ExistingPickupForWaybillConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property LabelPrintingConfirmationMessage() As String
        Get
            Return GetErrorMessage(LabelPrintingConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property DeleteShipmentConfirmationMessage() As String
        Get
            Return GetErrorMessage(DeleteShipmentConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property AccountNotUpdatedWarningMessage() As String
        Get
            Return GetErrorMessage(AccountNotUpdatedWarning)
        End Get
    End Property

    Friend Shared ReadOnly Property PendingShipmentsManifestationConfirmationMessage() As String
        Get
            Return GetErrorMessage(PendingShipmentsManifestationConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property ExitConfirmationMessage() As String
        Get
            Return GetErrorMessage(ExitConfirmation)
        End Get
    End Property
    Friend Shared ReadOnly Property InvalidDefaultDOMServiceMessage() As String
        Get
            Return GetErrorMessage(InvalidDefaultDOMService)
        End Get
    End Property

    Friend Shared ReadOnly Property InvalidDefaultEXPServiceMessage() As String
        Get
            Return GetErrorMessage(InvalidDefaultEXPService)
        End Get
    End Property

    Friend Shared ReadOnly Property ConsiderFollowingErrorsMessage() As String
        Get
            Return GetErrorMessage(ConsiderFollowingErrors)
        End Get
    End Property

    Friend Shared ReadOnly Property NoRecordsToExportMessage() As String
        Get
            Return GetErrorMessage(NoRecordsToExport)
        End Get
    End Property

    Friend Shared ReadOnly Property ExportedFileOpeningConfirmationMessage() As String
        Get
            Return GetErrorMessage(ExportedFileOpeningConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property ManualShipmentNumberEntryRequiredMessage() As String
        Get
            Return GetErrorMessage(ManualShipmentNumberEntryRequired)
        End Get
    End Property

    Friend Shared ReadOnly Property InsufficientStockRangeMessage() As String
        Get
            Return GetErrorMessage(InsufficientStockRange)
        End Get
    End Property

    Friend Shared ReadOnly Property AddressBookRestoreConfirmationMessage() As String
        Get
            Return GetErrorMessage(AddressBookRestoreConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property AddressBookReferenceEntryMessage() As String
        Get
            Return GetErrorMessage(AddressBookReferenceEntry)
        End Get
    End Property

    Friend Shared ReadOnly Property PrintedShipmentCannotBeModifiedCreateNewOneConfirmationMessage() As String
        Get
            Return GetErrorMessage(PrintedShipmentCannotBeModifiedCreateNewOneConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property SelectedShipmentsRelatedToManualDataEntryAccountsMessage() As String
        Get
            Return GetErrorMessage(SelectedShipmentsRelatedToManualDataEntryAccounts)
        End Get
    End Property

    Friend Shared ReadOnly Property EODManifestConfirmationMessage() As String
        Get
            Return GetErrorMessage(EODManifestConfirmation)
        End Get
    End Property

    ''' <summary>
    ''' The String overload applies no String.Format. If the stored text contains placeholders such
    ''' as {0}, they come back unfilled, and the caller must supply the values.
    ''' </summary>
    Friend Shared ReadOnly Property NShipmentsWillNotBeManifestedMessage() As String
        Get
            Return GetErrorMessage(NShipmentsWillNotBeManifested)
        End Get
    End Property

    Friend Shared ReadOnly Property CannotManifestShipmentsWithErrorsMessage() As String
        Get
            Return GetErrorMessage(CannotManifestShipmentsWithErrors)
        End Get
    End Property

    Friend Shared ReadOnly Property ManifestSelectedShipmentsConfirmationMessage() As String
        Get
            Return GetErrorMessage(ManifestSelectedShipmentsConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property ManifestReportPrintingConfirmationMessage() As String
        Get
            Return GetErrorMessage(ManifestReportPrintingConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property ManifestFileEmailConfirmationMessage() As String
        Get
            Return GetErrorMessage(ManifestFileEmailConfirmation)
        End Get
    End Property
    Friend Shared ReadOnly Property NoEmailClientInstalledMessage() As String
        Get
            Return GetErrorMessage(NoEmailClientInstalled)
        End Get
    End Property

    Friend Shared ReadOnly Property TrackingIntervalErrorMessage() As String
        Get
            Return GetErrorMessage(TrackingIntervalError)
        End Get
    End Property

    Friend Shared ReadOnly Property CancelPickupConfirmationMessage() As String
        Get
            Return GetErrorMessage(CancelPickupConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property CannotReinitializeForLoggedInUsersMessage() As String
        Get
            Return GetErrorMessage(CannotReinitializeForLoggedInUsers)
        End Get
    End Property

    Friend Shared ReadOnly Property ReinitializationConfirmationMessage() As String
        Get
            Return GetErrorMessage(ReinitializationConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property AllPendingShipmentsShouldBeManifestedMessage() As String
        Get
            Return GetErrorMessage(AllPendingShipmentsShouldBeManifested)
        End Get
    End Property

    ''' <summary>
    ''' Any failure inside the lookup, such as an unrecognized culture name or a missing resource
    ''' set, throws from this getter. Code that reads this property while already handling an error
    ''' would then face a second exception.
    ''' </summary>
    Friend Shared ReadOnly Property ReportUnExpectedErrorConfirmationMessage() As String
        Get
            Return GetErrorMessage(ReportUnExpectedErrorConfirmation)
        End Get
    End Property

    Friend Shared ReadOnly Property ExitApplicationAfterErrorMessage() As String
        Get
            Return GetErrorMessage(ExitApplicationAfterError)
        End Get
    End Property

    Friend Shared ReadOnly Property DoneMessage() As String
        Get
            Return GetErrorMessage(Done)
        End Get
    End Property

    Friend Shared ReadOnly Property ClickToShipBuildMessage() As String
        Get
            Return GetErrorMessage(ClickToShipBuild)
        End Get
    End Property

    Friend Shared ReadOnly Property RequireIOSSFormatMessage() As String
        Get
            Return GetErrorMessage(RequireIOSSFormat)
        End Get
    End Property

    ''' <summary>
    ''' This class supplies only the text. It performs no length check on any address.
    ''' </summary>
    Friend Shared ReadOnly Property AddressLine1MinLengthMessage() As String
        Get
            Return GetErrorMessage(AddressLine1MinLength)
        End Get
    End Property

    Friend Shared ReadOnly Property ManifestToFileMessage() As String
        Get
            Return GetErrorMessage(ManifestToFile)
        End Get
    End Property

    Friend Shared ReadOnly Property CODShipmentsNeedOnlineManifestingMessage() As String
        Get
            Return GetErrorMessage(CODShipmentsNeedOnlineManifesting)
        End Get
    End Property

    Friend Shared ReadOnly Property TaxAmountHintMessage() As String
        Get
            Return GetErrorMessage(TaxAmountHint)
        End Get
    End Property

    Friend Shared ReadOnly Property NonServiceableShprMessage() As String
        Get
            Return GetErrorMessage(NonServiceableShpr)
        End Get
    End Property

    Friend Shared ReadOnly Property NonServiceableConsigneeMessage() As String
        Get
            Return GetErrorMessage(NonServiceableConsignee)
        End Get
    End Property

    ''' <summary>
    ''' The property's name equals the key string, while the constant that holds that string has a
    ''' shorter name. The same pattern applies to EORIErrorMessage below.
    ''' </summary>
    Friend Shared ReadOnly Property CODLimitErrorMessage() As String
        Get
            Return GetErrorMessage(CODLimitMessage)
        End Get
    End Property

    Friend Shared ReadOnly Property EORIErrorMessage() As String
        Get
            Return GetErrorMessage(EORIMessage)
        End Get
    End Property

    Friend Shared ReadOnly Property ShortCodeRequiredMessage() As String
        Get
            Return GetErrorMessage(ShortCodeRequired)
        End Get
    End Property

    Friend Shared ReadOnly Property ShortCodeFormatInvalidMessage() As String
        Get
            Return GetErrorMessage(ShortCodeFormatInvalid)
        End Get
    End Property
    ''' <summary>
    ''' Creates a ResourceManager for the ErrorMessages base name in the assembly that contains this
    ''' code, so the resources must be embedded in that same assembly. It then asks for Code under a
    ''' CultureInfo built from SelectedLanguage.Code. ResourceManager falls back from a specific
    ''' culture to its neutral parent and then to the default resources. If no level holds the key,
    ''' the result is Nothing, not an exception. For example, with "fr-FR" it tries fr-FR, then fr,
    ''' then the default entry. A culture name that .NET does not recognize throws
    ''' CultureNotFoundException.
    ''' </summary>
    Friend Shared Function GetErrorMessage(Code As String) As String
        Return New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ErrorMessages", Reflection.Assembly.GetExecutingAssembly).GetString(Code, New Globalization.CultureInfo(SelectedLanguage.Code))
    End Function

    ''' <summary>
    ''' Wraps the single code in a one-element list, so lookup and argument formatting share one
    ''' path with GetErrorMessages. As a result, this overload's text ends with a line break, unlike
    ''' the String overload. A code whose text is "Bad value" yields "Bad value" followed by
    ''' Environment.NewLine, which matters to callers that compare or concatenate the result.
    ''' </summary>
    Friend Shared Function GetErrorMessage(Code As Elsazo.ClientApps.ClickToShip.Lib.ErrorCode) As String
        Return GetErrorMessages(New List(Of Elsazo.ClientApps.ClickToShip.Lib.ErrorCode)({Code}))
    End Function

    ''' <summary>
    ''' Looks up each code in list order and writes one line per code. A repeated code appears once
    ''' per occurrence. An empty list returns an empty string. A Nothing list throws
    ''' NullReferenceException when the For Each starts.
    ''' </summary>
    Friend Shared Function GetErrorMessages(Codes As List(Of Elsazo.ClientApps.ClickToShip.Lib.ErrorCode)) As String
        ' One ResourceManager serves the whole loop, so a list of n codes opens the resource set
        ' once instead of n times. The CultureInfo is still rebuilt for each item.
        Dim _message As New System.Text.StringBuilder, _resource = New Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ErrorMessages", Reflection.Assembly.GetExecutingAssembly)
        For Each item In Codes
            ' item.Code must be the exact resource key. A missing entry leaves _errorMessage as
            ' Nothing, and the steps below handle that differently depending on whether arguments
            ' are present.
            Dim _errorMessage = _resource.GetString(item.Code, New Globalization.CultureInfo(SelectedLanguage.Code))
            ' Arguments are applied only when present. When they are Nothing, the text is appended
            ' unchanged, and any literal braces in it survive. When arguments are present, a
            ' Nothing text throws ArgumentNullException, and a placeholder index past the supplied
            ' values throws FormatException. Either exception ends the whole call, discarding the
            ' lines gathered so far. For example, "Value must exceed {0}" with argument 5 becomes
            ' "Value must exceed 5".
            If Not item.Arguments Is Nothing Then
                ' String.Format formats numbers and dates in the arguments with the thread's
                ' current culture, not the culture built from SelectedLanguage.Code. The words
                ' follow the selected language, while values such as decimal separators follow the
                ' thread's culture.
                _errorMessage = String.Format(_errorMessage, item.Arguments)
            End If
            ' AppendLine adds Environment.NewLine after every message, including the last one. A
            ' Nothing text with no arguments contributes a bare line break.
            _message.AppendLine(_errorMessage)
        Next
        ' For two codes whose texts are "A" and "B" with no arguments, the result is "A", a
        ' newline, "B", and a trailing newline.
        Return _message.ToString
    End Function
End Class
