' Holds shared string and numeric constants, grouped by topic into sealed nested classes, so other
' code can refer to fixed text by name instead of repeating literals. Every class has only
' constants or shared read-only properties and no instance members. Nothing is stored or changed
' at run time, so no call order is required. Because the module is declared Partial, other
' declarations of the same module may add further groups under the same name.
Imports Elsazo.ClientApps.ClickToShip.Application
Imports Elsazo.ClientApps.Lib.Framework

Namespace Global.Elsazo.ClientApps.ClickToShip

Partial Module ApplicationConstants

    ''' <summary>
    ''' Values are compared as exact text, including spaces and case. EntitySets begins with a space
    ''' so it can be appended to another entity name: Orders &amp; EntitySets gives "Orders Sets".
    ''' </summary>
    Public NotInheritable Class Entities
        Public Const Orders As String = "Orders"
        Public Const OrderTracking As String = "OrderTracking"
        Public Const CurrentLoginSession As String = "Current Login Session"
        ''' <summary>
        ''' The lowercase member name is still found as Entities.Shipments, because Visual Basic
        ''' identifiers are case-insensitive.
        ''' </summary>
        Public Const shipments As String = "Shipments"
        Public Const EntitySets As String = " Sets"
        Public Const ItemMastersPackages As String = "Item Masters - Packages"
        Public Const ItemMastersSamples As String = "Item Masters - Samples"
        Public Const ItemMastersMain As String = "Item Masters - Main"
        Public Const RecentlyUpdated As String = "Recently Updated"
    End Class

    ''' <summary>
    ''' Set_ carries a trailing underscore because Set is a Visual Basic keyword. Its value begins
    ''' with a space for appending: Defaults &amp; Set_ gives "Defaults Set".
    ''' </summary>
    Public NotInheritable Class Menus
        Public Const Preferences As String = "Preferences"
        Public Const Defaults As String = "Defaults"
        Public Const Set_ As String = " Set"
    End Class

    Public NotInheritable Class Labels
        Public Const ShipLater As String = "Ship Later"
    End Class

    ''' <summary>
    ''' Holds seventeen states, each as a full-name constant paired with a two-letter abbreviation
    ''' constant named with an Abbr suffix. Any state added here needs both members to keep that
    ''' pairing.
    ''' </summary>
    Public NotInheritable Class States
        Public Const HawaiiState As String = "Hawaii"
        Public Const HawaiiStateAbbr As String = "HI"
        Public Const OhioState As String = "Ohio"
        Public Const OhioStateAbbr As String = "OH"
        Public Const NorthCarolinaState As String = "North Carolina"
        Public Const NorthCarolinaStateAbbr As String = "NC"
        Public Const PennsylvaniaState As String = "Pennsylvania"
        Public Const PennsylvaniaStateAbbr As String = "PA"
        Public Const TexasState As String = "Texas"
        Public Const TexasStateAbbr As String = "TX"
        Public Const AlaskaState As String = "Alaska"
        Public Const AlaskaStateAbbr As String = "AK"
        Public Const IndianaState As String = "Indiana"
        Public Const IndianaStateAbbr As String = "IN"
        Public Const NevadaState As String = "Nevada"
        Public Const NevadaStateAbbr As String = "NV"
        Public Const VermontState As String = "Vermont"
        Public Const VermontStateAbbr As String = "VT"
        Public Const MarylandState As String = "Maryland"
        Public Const MarylandStateAbbr As String = "MD"
        Public Const CaliforniaState As String = "California"
        Public Const CaliforniaStateAbbr As String = "CA"
        Public Const ColoradoState As String = "Colorado"
        Public Const ColoradoStateAbbr As String = "CO"
        Public Const MassachusettsState As String = "Massachusetts"
        Public Const MassachusettsStateAbbr As String = "MA"
        Public Const TennesseeState As String = "Tennessee"
        Public Const TennesseeStateAbbr As String = "TN"
        Public Const FloridaState As String = "Florida"
        Public Const FloridaStateAbbr As String = "FL"
        Public Const NewJerseyState As String = "New Jersey"
        Public Const NewJerseyStateAbbr As String = "NJ"
        Public Const VirginiaState As String = "Virginia"
        Public Const VirginiaStateAbbr As String = "VA"
    End Class

    Public NotInheritable Class PricingCategories
        Public Const Nickel As String = "Nickel"
        ' Was Nickel 2 but for some reason it was not saving nickel 2 for an item in package prices, it was only saving for the volume discounts during export
        Public Const Nickel2 As String = "Nickel2"
        ''' <summary>
        ''' Each category is a single word with no spaces. Nickel and Nickel2 differ only by the
        ''' trailing digit.
        ''' </summary>
        Public Const Valentines As String = "Valentines"
        Public Const Holiday As String = "Holiday"
        Public Const Halloween As String = "Halloween"
        Public Const Mothers As String = "Mothers"
        Public Const Windowboxes As String = "Windowboxes"
        Public Const Dsc As String = "Dsc"
        Public Const Bouquets As String = "Bouquets"
    End Class

    ''' <summary>
    ''' The values carry a "frm" prefix that the member names do not. For example, CreditsTracking
    ''' holds "frmCreditsTracking", so any lookup by form name must use the value, not the member
    ''' name.
    ''' </summary>
    Public NotInheritable Class Forms
        Public Const MainForm As String = "frmMain"
        Public Const OrderForm As String = "frmOrder"
        Public Const ItemMasterForm As String = "frmItemMaster"
        Public Const PackageForm As String = "frmPackage"
        Public Const CreditsTracking As String = "frmCreditsTracking"
        Public Const Erp As String = "frmERP"
        Public Const Warehouse As String = "frmWarehouse"
        Public Const MassMaintain As String = "frmMassMaintain"
    End Class

    Public NotInheritable Class NavBarItems
        Public Const Inventory As String = "Inventory"
        Public Const CopyItems As String = "Copy Items"
    End Class

    Public NotInheritable Class ShippingAccountType
        Public Const AlliedVan As String = "Allied Van"
        Public Const AlliedParcel As String = "Allied Parcel"
    End Class

    Public NotInheritable Class Notifications
        ''' <summary>
        ''' Plain integer constant. The layout values below are properties instead because they are
        ''' structures and cannot be declared Const.
        ''' </summary>
        Public Const DefaultVerticalOffset As Int32 = 40

        ''' <summary>
        ''' Returns a new Point on every read, so a caller that changes its copy does not affect
        ''' later reads.
        ''' </summary>
        Public Shared ReadOnly Property ImageOffset As Point
            Get
                Return New Point(10, 10)
            End Get
        End Property

        ''' <summary>
        ''' Holds the same 25 on both axes, as a Point rather than a Size.
        ''' </summary>
        Public Shared ReadOnly Property Margins As Point
            Get
                Return New Point(25, 25)
            End Get
        End Property

        ''' <summary>
        ''' Uses Size, unlike the two Point properties above, with 20 on both dimensions.
        ''' </summary>
        Public Shared ReadOnly Property ContentPadding As Size
            Get
                Return New Size(20, 20)
            End Get
        End Property

        ''' <summary>
        ''' Nested inside Notifications, so its members are reached as
        ''' Notifications.Settings.Timeout and so on. Timeout and TimeToLive are both 5000 and would
        ''' need to change separately.
        ''' </summary>
        Public NotInheritable Class Settings
            Public Const Timeout As Int32 = 5000
            Public Const TimeToLive As Int32 = 5000
            Public Const MaxVisibleNotifications As Int32 = 3
            Public Const MarginSpacing As Int32 = 6
        End Class
    End Class

    Public NotInheritable Class ValidationSets
        Public Const HoverStateValidation As String = "hoverState"
    End Class

    Public NotInheritable Class CompanyNames
        Public Const USP As String = "USP"
        Public Const NEM As String = "NEM"
    End Class

    Public NotInheritable Class ContactTypes
        Public Const NonOwner As String = "Non-Owner"
        Public Const Owner As String = "Owner"
    End Class

    Public NotInheritable Class PrintReportsTypes
        Public Const SingleBoxLabel As String = "SingleBoxLabel"
        Public Const MultiBoxLabel As String = "MultiBoxLabel"
    End Class

    ''' <summary>
    ''' AddressInvalid holds the same text as ValidationTypes.AddressInvalid, so the two compare
    ''' equal. Editing one without the other ends that equality.
    ''' </summary>
    Public NotInheritable Class ValidationMessages
        Public Const AddressNotFound As String = "Address Not Found"
        Public Const AddressInvalid As String = "Address Invalid"
    End Class

    ''' <summary>
    ''' Three record kinds, each a single capitalised word.
    ''' </summary>
    Public NotInheritable Class InventoryExportRecordTypes
        Public Const Item As String = "Item"
        Public Const Combo As String = "Combo"
        Public Const Package As String = "Package"
    End Class

    Public NotInheritable Class SpecialKeys
        Public Const SwitchToCtsKey As String = "SwitchToCTS"
    End Class

    Public NotInheritable Class ValidationTypes
        Public Const AddressInvalid As String = "Address Invalid"
    End Class

    Public NotInheritable Class Messages
        ''' <summary>
        ''' These values are complete sentences, punctuation included, unlike the short labels
        ''' elsewhere in the module.
        ''' </summary>
        Public Const RateNotFound As String = "No rates was found for this delivery point."
        Public Const PackageChangeProceedConfirmation As String = "Proceed with changes?"
        Public Const ItemImageOverwriteConfirmation As String = "Overwrite current image?"
    End Class

    ''' <summary>
    ''' The values are uppercase codes that differ from the member names, so matching must use the
    ''' value.
    ''' </summary>
    Public NotInheritable Class ShipmentChannels
        Public Const Cepro As String = "CEPRO"
        Public Const AlliedReturn As String = "ALLIEDRET"
    End Class

    ''' <summary>
    ''' Holds descriptive text for each container. Only the legal envelope also has a short code, in
    ''' FlatRateContainerTypes below.
    ''' </summary>
    Public NotInheritable Class FlatRateContainers
        Public Const FlatRateLegalEnvelope As String = "Flat Rate Legal Env"
        Public Const FlatRateSmallFlatRateBox As String = "Small Flat Rate Box"
        Public Const FlatRateMediumFlatRateBox As String = "Medium Flat Rate Box"
        Public Const FlatRateLargeFlatRateBox As String = "Large Flat Rate Box"
        Public Const FlatRateVariableFlatRateEnvelope As String = "Variable Flat Rate Env"
    End Class

    Public NotInheritable Class FlatRateContainerTypes
        ''' <summary>
        ''' Short code for the same container whose descriptive text is
        ''' FlatRateContainers.FlatRateLegalEnvelope.
        ''' </summary>
        Public Const FlatRateLegalEnvelope As String = "FRE"
    End Class

    ''' <summary>
    ''' Has the same four member names as UspsRegular, so code can read either class the same way.
    ''' ServiceIndicator is the first letter of ProductClass: "Flat" gives "F".
    ''' </summary>
    Public NotInheritable Class UspsFlat
        Public Const DisplayName As String = "USPS First Class Int'l Parcel"
        Public Const Description As String = "Envelope and Letters for First Class International"
        Public Const ProductClass As String = "Flat"
        Public Const ServiceIndicator As String = "F"
    End Class

    ''' <summary>
    ''' Matches UspsFlat member for member. Here ProductClass "Regular" pairs with ServiceIndicator
    ''' "R".
    ''' </summary>
    Public NotInheritable Class UspsRegular
        Public Const DisplayName As String = "USPS First Class International"
        Public Const Description As String = "Boxes and Parcels for First Class International"
        Public Const ProductClass As String = "Regular"
        Public Const ServiceIndicator As String = "R"

    End Class

    ''' <summary>
    ''' Two of the four positions contain a space, such as "Bottom Left", so matching against them
    ''' must keep the space.
    ''' </summary>
    Public NotInheritable Class PrintLabelsSide
        Public Const BottomLeft As String = "Bottom Left"
        Public Const Left As String = "Left"
        Public Const BottomRight As String = "Bottom Right"
        Public Const Right As String = "Right"
    End Class

End Module

End Namespace
