' Holds one account record as plain get/set properties: scalar fields for identity, credit and tax
' terms, working hours, legal address and audit data, plus references to related contacts,
' employees, status and market sub-segment objects and collections of histories, products,
' activities and e-invoices. Every explicit property reads and writes its own private backing
' field with no validation, so whatever a caller assigns, including Nothing, comes back unchanged.
' The two read-only properties at the end derive text from the related status and sub-segment
' objects and fall back to an empty string when those objects are not attached. Callers should
' therefore populate the navigation properties before reading the derived ones.
Imports System.ServiceModel

''' <summary>
''' A mutable data object with no behaviour beyond storing values, so any agreement between related
''' fields, such as Status and AccountStatusNavigationProperty, has to be kept by the code that
''' fills it.
''' </summary>
Public Class Account
  ''' <summary>
  ''' As a non-nullable Int32 this reads 0 until assigned, so a fresh instance cannot be told apart
  ''' from one whose ID was explicitly set to 0.
  ''' </summary>
  Public Property ID() As Int32
    Get
      Return _ID
    End Get
    Set(ByVal value As Int32)
      _ID = value
    End Set
  End Property
  Private _ID As Int32
  ''' <summary>
  ''' AccountNo is held as text alongside the numeric ID, so leading zeros or letters survive;
  ''' nothing in the class checks that the two agree.
  ''' </summary>
  Public Property AccountNo() As String
    Get
      Return _AccountNo
    End Get
    Set(ByVal value As String)
      _AccountNo = value
    End Set
  End Property
  Private _AccountNo As String
  Public Property AccountName() As String
    Get
      Return _AccountName
    End Get
    Set(ByVal value As String)
      _AccountName = value
    End Set
  End Property
  Private _AccountName As String
  Public Property ARAccountNo() As String
    Get
      Return _ARAccountNo
    End Get
    Set(ByVal value As String)
      _ARAccountNo = value
    End Set
  End Property
  Private _ARAccountNo As String
  Public Property Currency() As String
    Get
      Return _Currency
    End Get
    Set(ByVal value As String)
      _Currency = value
    End Set
  End Property
  Private _Currency As String
  Public Property AccountSet() As String
    Get
      Return _AccountSet
    End Get
    Set(ByVal value As String)
      _AccountSet = value
    End Set
  End Property
  Private _AccountSet As String
  Public Property CreditTerms() As String
    Get
      Return _CreditTerms
    End Get
    Set(ByVal value As String)
      _CreditTerms = value
    End Set
  End Property
  Private _CreditTerms As String
  Public Property CreditStatus() As String
    Get
      Return _CreditStatus
    End Get
    Set(ByVal value As String)
      _CreditStatus = value
    End Set
  End Property
  Private _CreditStatus As String
  ''' <summary>
  ''' Nullable, so Nothing means no value was stored and is distinct from an explicit limit of 0;
  ''' only whole numbers fit.
  ''' </summary>
  Public Property CreditLimit() As System.Nullable(Of Integer)
    Get
      Return _CreditLimit
    End Get
    Set(ByVal value As System.Nullable(Of Integer))
      _CreditLimit = value
    End Set
  End Property
  Private _CreditLimit As System.Nullable(Of Integer)
  Public Property TaxGroup() As String
    Get
      Return _TaxGroup
    End Get
    Set(ByVal value As String)
      _TaxGroup = value
    End Set
  End Property
  Private _TaxGroup As String
  ''' <summary>
  ''' Held as a nullable Single, so a rate keeps roughly seven significant digits, and Nothing
  ''' stands for an unset rate rather than 0.
  ''' </summary>
  Public Property TaxRate() As System.Nullable(Of Single)
    Get
      Return _TaxRate
    End Get
    Set(ByVal value As System.Nullable(Of Single))
      _TaxRate = value
    End Set
  End Property
  Private _TaxRate As System.Nullable(Of Single)
  Public Property TaxRegisterationNo() As String
    Get
      Return _TaxRegisterationNo
    End Get
    Set(ByVal value As String)
      _TaxRegisterationNo = value
    End Set
  End Property
  Private _TaxRegisterationNo As String
  Public Property InvoiceFormat() As String
    Get
      Return _InvoiceFormat
    End Get
    Set(ByVal value As String)
      _InvoiceFormat = value
    End Set
  End Property
  Private _InvoiceFormat As String
  ''' <summary>
  ''' Working hours and days are free text with no enforced format, so any parsing, or any
  ''' comparison of the From value against the To value, is left to consumers.
  ''' </summary>
  Public Property WorkingHoursFrom() As String
    Get
      Return _WorkingHoursFrom
    End Get
    Set(ByVal value As String)
      _WorkingHoursFrom = value
    End Set
  End Property
  Private _WorkingHoursFrom As String
  Public Property WorkingHoursTo() As String
    Get
      Return _WorkingHoursTo
    End Get
    Set(ByVal value As String)
      _WorkingHoursTo = value
    End Set
  End Property
  Private _WorkingHoursTo As String
  Public Property WorkingDays() As String
    Get
      Return _WorkingDays
    End Get
    Set(ByVal value As String)
      _WorkingDays = value
    End Set
  End Property
  Private _WorkingDays As String
  ''' <summary>
  ''' Deleted and Blocked default to False; setting either only changes the flag on this object, and
  ''' nothing else in the class reacts to it.
  ''' </summary>
  Public Property Deleted() As Boolean
    Get
      Return _Deleted
    End Get
    Set(ByVal value As Boolean)
      _Deleted = value
    End Set
  End Property
  Private _Deleted As Boolean
  Public Property ModifiedBy() As String
    Get
      Return _ModifiedBy
    End Get
    Set(ByVal value As String)
      _ModifiedBy = value
    End Set
  End Property
  Private _ModifiedBy As String
  ''' <summary>
  ''' ModifiedDate, TS and ExpectedActivationDate are non-nullable Date values, so an unassigned one
  ''' reads as Date.MinValue rather than Nothing; check for that before treating it as a real
  ''' timestamp.
  ''' </summary>
  Public Property ModifiedDate() As Date
    Get
      Return _ModifiedDate
    End Get
    Set(ByVal value As Date)
      _ModifiedDate = value
    End Set
  End Property
  Private _ModifiedDate As Date
  Public Property CreatedBy() As String
    Get
      Return _CreatedBy
    End Get
    Set(ByVal value As String)
      _CreatedBy = value
    End Set
  End Property
  Private _CreatedBy As String
  ''' <summary>
  ''' The class never updates TS or ModifiedDate itself, so any change to them has to come from the
  ''' caller.
  ''' </summary>
  Public Property TS() As Date
    Get
      Return _TS
    End Get
    Set(ByVal value As Date)
      _TS = value
    End Set
  End Property
  Private _TS As Date
  ''' <summary>
  ''' WFStatus is a bare Int32 that defaults to 0; no range or set of allowed values is enforced
  ''' here.
  ''' </summary>
  Public Property WFStatus() As Int32
    Get
      Return _WFStatus
    End Get
    Set(ByVal value As Int32)
      _WFStatus = value
    End Set
  End Property
  Private _WFStatus As Int32

  ''' <summary>
  ''' Auto-implemented, so unlike its neighbours it has no named backing field; code that works with
  ''' the private fields directly will not find one for GUID.
  ''' </summary>
  Public Property GUID As System.Guid

  Public Property Reference() As String
    Get
      Return _Reference
    End Get
    Set(ByVal value As String)
      _Reference = value
    End Set
  End Property
  Private _Reference As String
  Public Property EntityCode() As String
    Get
      Return _EntityCode
    End Get
    Set(ByVal value As String)
      _EntityCode = value
    End Set
  End Property
  Private _EntityCode As String
  ''' <summary>
  ''' This integer is kept independently of AccountStatusNavigationProperty. StatusDescription reads
  ''' only the navigation object, so changing this number alone leaves the description unchanged.
  ''' </summary>
  Public Property Status() As Int32
    Get
      Return _Status
    End Get
    Set(ByVal value As Int32)
      _Status = value
    End Set
  End Property
  Private _Status As Int32
  Public Property Blocked() As Boolean
    Get
      Return _Blocked
    End Get
    Set(ByVal value As Boolean)
      _Blocked = value
    End Set
  End Property
  Private _Blocked As Boolean
  Public Property GroupCode() As String
    Get
      Return _GroupCode
    End Get
    Set(ByVal value As String)
      _GroupCode = value
    End Set
  End Property
  Private _GroupCode As String
  Public Property Competition() As String
    Get
      Return _Competition
    End Get
    Set(ByVal value As String)
      _Competition = value
    End Set
  End Property
  Private _Competition As String
  ''' <summary>
  ''' GainedDate and RegisterationExpiryDate are nullable, so Nothing marks an absent date.
  ''' ExpectedActivationDate below is not nullable and cannot express absence.
  ''' </summary>
  Public Property GainedDate() As System.Nullable(Of Date)
    Get
      Return _GainedDate
    End Get
    Set(ByVal value As System.Nullable(Of Date))
      _GainedDate = value
    End Set
  End Property
  Private _GainedDate As System.Nullable(Of Date)
  Public Property LegalName() As String
    Get
      Return _LegalName
    End Get
    Set(ByVal value As String)
      _LegalName = value
    End Set
  End Property
  Private _LegalName As String
  Public Property RegisterationNo() As String
    Get
      Return _RegisterationNo
    End Get
    Set(ByVal value As String)
      _RegisterationNo = value
    End Set
  End Property
  Private _RegisterationNo As String
  Public Property RegisterationExpiryDate() As System.Nullable(Of Date)
    Get
      Return _RegisterationExpiryDate
    End Get
    Set(ByVal value As System.Nullable(Of Date))
      _RegisterationExpiryDate = value
    End Set
  End Property
  Private _RegisterationExpiryDate As System.Nullable(Of Date)
  Public Property ExpectedActivationDate() As Date
    Get
      Return _ExpectedActivationDate
    End Get
    Set(ByVal value As Date)
      _ExpectedActivationDate = value
    End Set
  End Property
  Private _ExpectedActivationDate As Date
  ''' <summary>
  ''' Plain text. SegmentCode ignores it and reads MarketSubsegmentNavigationProperty instead, so
  ''' the two can disagree when only one of them is set.
  ''' </summary>
  Public Property MarketSubSegment() As String
    Get
      Return _MarketSubSegment
    End Get
    Set(ByVal value As String)
      _MarketSubSegment = value
    End Set
  End Property
  Private _MarketSubSegment As String
  Public Property ActivityStatus() As String
    Get
      Return _ActivityStatus
    End Get
    Set(ByVal value As String)
      _ActivityStatus = value
    End Set
  End Property
  Private _ActivityStatus As String
  Public Property TaxOffice() As String
    Get
      Return _TaxOffice
    End Get
    Set(ByVal value As String)
      _TaxOffice = value
    End Set
  End Property
  Private _TaxOffice As String
  Public Property BusinessType() As String
    Get
      Return _BusinessType
    End Get
    Set(ByVal value As String)
      _BusinessType = value
    End Set
  End Property
  Private _BusinessType As String
  Public Property Bank() As String
    Get
      Return _Bank
    End Get
    Set(ByVal value As String)
      _Bank = value
    End Set
  End Property
  Private _Bank As String
  Public Property LegalContactName() As String
    Get
      Return _LegalContactName
    End Get
    Set(ByVal value As String)
      _LegalContactName = value
    End Set
  End Property
  Private _LegalContactName As String
  ''' <summary>
  ''' The legal address parts are independent strings with no validation or normalisation, and any
  ''' of them may be Nothing.
  ''' </summary>
  Public Property LegalCountry() As String
    Get
      Return _LegalCountry
    End Get
    Set(ByVal value As String)
      _LegalCountry = value
    End Set
  End Property
  Private _LegalCountry As String
  Public Property LegalCity() As String
    Get
      Return _LegalCity
    End Get
    Set(ByVal value As String)
      _LegalCity = value
    End Set
  End Property
  Private _LegalCity As String
  Public Property LegalStreet() As String
    Get
      Return _LegalStreet
    End Get
    Set(ByVal value As String)
      _LegalStreet = value
    End Set
  End Property
  Private _LegalStreet As String
  Public Property LegalNeighborhood() As String
    Get
      Return _LegalNeighborhood
    End Get
    Set(ByVal value As String)
      _LegalNeighborhood = value
    End Set
  End Property
  Private _LegalNeighborhood As String
  Public Property LegalArea() As String
    Get
      Return _LegalArea
    End Get
    Set(ByVal value As String)
      _LegalArea = value
    End Set
  End Property
  Private _LegalArea As String
  Public Property LegalZIPCode() As String
    Get
      Return _LegalZIPCode
    End Get
    Set(ByVal value As String)
      _LegalZIPCode = value
    End Set
  End Property
  Private _LegalZIPCode As String
  Public Property LegalState() As String
    Get
      Return _LegalState
    End Get
    Set(ByVal value As String)
      _LegalState = value
    End Set
  End Property
  Private _LegalState As String
  Public Property LegalPOBox() As String
    Get
      Return _LegalPOBox
    End Get
    Set(ByVal value As String)
      _LegalPOBox = value
    End Set
  End Property
  Private _LegalPOBox As String
  Public Property LegalBuildingName() As String
    Get
      Return _LegalBuildingName
    End Get
    Set(ByVal value As String)
      _LegalBuildingName = value
    End Set
  End Property
  Private _LegalBuildingName As String
  Public Property LegalBuildingNo() As String
    Get
      Return _LegalBuildingNo
    End Get
    Set(ByVal value As String)
      _LegalBuildingNo = value
    End Set
  End Property
  Private _LegalBuildingNo As String
  Public Property LegalFloorNo() As String
    Get
      Return _LegalFloorNo
    End Get
    Set(ByVal value As String)
      _LegalFloorNo = value
    End Set
  End Property
  Private _LegalFloorNo As String
  Public Property LegalApartmentNo() As String
    Get
      Return _LegalApartmentNo
    End Get
    Set(ByVal value As String)
      _LegalApartmentNo = value
    End Set
  End Property
  Private _LegalApartmentNo As String
  ''' <summary>
  ''' Held as a plain string; the getter returns it as stored, and nothing in the class masks or
  ''' transforms it.
  ''' </summary>
  Public Property PinNumber() As String
    Get
      Return _PinNumber
    End Get
    Set(ByVal value As String)
      _PinNumber = value
    End Set
  End Property
  Private _PinNumber As String
  ''' <summary>
  ''' The navigation properties from here on are Overridable, so a derived type can replace their
  ''' getters and setters, for instance to supply the related object on first access. In this class
  ''' each one simply returns its field, which stays Nothing until it is assigned.
  ''' </summary>
  Public Overridable Property AccountNote() As AccountNote
    Get
      Return _AccountNote
    End Get
    Set(ByVal value As AccountNote)
      _AccountNote = value
    End Set
  End Property
  Private _AccountNote As AccountNote
  ''' <summary>
  ''' There are three separate Contact references, and nothing here stops the same Contact instance
  ''' from being assigned to more than one role.
  ''' </summary>
  Public Overridable Property BillingContact() As Contact
    Get
      Return _BillingContact
    End Get
    Set(ByVal value As Contact)
      _BillingContact = value
    End Set
  End Property
  Private _BillingContact As Contact
  Public Overridable Property DayToDayContact() As Contact
    Get
      Return _DayToDayContact
    End Get
    Set(ByVal value As Contact)
      _DayToDayContact = value
    End Set
  End Property
  Private _DayToDayContact As Contact
  Public Overridable Property DecisionMakerContact() As Contact
    Get
      Return _DecisionMakerContact
    End Get
    Set(ByVal value As Contact)
      _DecisionMakerContact = value
    End Set
  End Property
  Private _DecisionMakerContact As Contact
  Public Overridable Property Customer() As Customer
    Get
      Return _Customer
    End Get
    Set(ByVal value As Customer)
      _Customer = value
    End Set
  End Property
  Private _Customer As Customer
  Public Overridable Property AccountETool() As AccountETool
    Get
      Return _AccountETool
    End Get
    Set(ByVal value As AccountETool)
      _AccountETool = value
    End Set
  End Property
  Private _AccountETool As AccountETool
  ''' <summary>
  ''' The class does not initialise its collection properties, so each one reads Nothing until a
  ''' collection is assigned. Callers must check for Nothing, or assign a collection, before calling
  ''' Add.
  ''' </summary>
  Public Overridable Property AccountHistory() As ICollection(Of AccountHistory)
    Get
      Return _AccountHistory
    End Get
    Set(ByVal value As ICollection(Of AccountHistory))
      _AccountHistory = value
    End Set
  End Property
  Private _AccountHistory As ICollection(Of AccountHistory)
  Public Overridable Property AccountProducts() As ICollection(Of AccountProduct)
    Get
      Return _AccountProducts
    End Get
    Set(ByVal value As ICollection(Of AccountProduct))
      _AccountProducts = value
    End Set
  End Property
  Private _AccountProducts As ICollection(Of AccountProduct)
  Public Overridable Property AccountActivities() As ICollection(Of AccountActivity)
    Get
      Return _AccountActivities
    End Get
    Set(ByVal value As ICollection(Of AccountActivity))
      _AccountActivities = value
    End Set
  End Property
  Private _AccountActivities As ICollection(Of AccountActivity)
  ''' <summary>
  ''' Source for StatusDescription; leaving it Nothing makes that property return an empty string.
  ''' </summary>
  Public Overridable Property AccountStatusNavigationProperty() As AccountStatus
    Get
      Return _AccountStatusNavigationProperty
    End Get
    Set(ByVal value As AccountStatus)
      _AccountStatusNavigationProperty = value
    End Set
  End Property
  Private _AccountStatusNavigationProperty As AccountStatus
  ''' <summary>
  ''' BillingAccountManager and CreditCollector are both typed Employee and may hold the same
  ''' instance or different ones.
  ''' </summary>
  Public Overridable Property BillingAccountManager() As Employee
    Get
      Return _BillingAccountManager
    End Get
    Set(ByVal value As Employee)
      _BillingAccountManager = value
    End Set
  End Property
  Private _BillingAccountManager As Employee
  Public Overridable Property BillingTeam() As Entity
    Get
      Return _BillingTeam
    End Get
    Set(ByVal value As Entity)
      _BillingTeam = value
    End Set
  End Property
  Private _BillingTeam As Entity
  ''' <summary>
  ''' Source for SegmentCode; if this is Nothing, SegmentCode returns an empty string even when the
  ''' MarketSubSegment text is set.
  ''' </summary>
  Public Overridable Property MarketSubsegmentNavigationProperty() As MarketSubsegment
    Get
      Return _MarketSubsegmentNavigationProperty
    End Get
    Set(ByVal value As MarketSubsegment)
      _MarketSubsegmentNavigationProperty = value
    End Set
  End Property
  Private _MarketSubsegmentNavigationProperty As MarketSubsegment
  Public Overridable Property AccountEInvoices() As ICollection(Of AccountEInvoice)
    Get
      Return _AccountEInvoices
    End Get
    Set(ByVal value As ICollection(Of AccountEInvoice))
      _AccountEInvoices = value
    End Set
  End Property
  Private _AccountEInvoices As ICollection(Of AccountEInvoice)
  Public Overridable Property CreditCollector() As Employee
    Get
      Return _CreditCollector
    End Get
    Set(ByVal value As Employee)
      _CreditCollector = value
    End Set
  End Property
  Private _CreditCollector As Employee
  ''' <summary>
  ''' The element type shares this property's name. AccountProductionActivity below also holds a
  ''' collection, even though its name is singular.
  ''' </summary>
  Public Overridable Property AccountProductions() As ICollection(Of AccountProductions)
    Get
      Return _AccountProductions
    End Get
    Set(ByVal value As ICollection(Of AccountProductions))
      _AccountProductions = value
    End Set
  End Property
  Private _AccountProductions As ICollection(Of AccountProductions)
  Public Overridable Property AccountProductionActivity() As ICollection(Of AccountProductionActivity)
    Get
      Return _AccountProductionActivity
    End Get
    Set(ByVal value As ICollection(Of AccountProductionActivity))
      _AccountProductionActivity = value
    End Set
  End Property
  Private _AccountProductionActivity As ICollection(Of AccountProductionActivity)
  Public Overridable Property AccountImportExportDetail() As ImportExportDetail
    Get
      Return _AccountImportExportDetail
    End Get
    Set(ByVal value As ImportExportDetail)
      _AccountImportExportDetail = value
    End Set
  End Property
  Private _AccountImportExportDetail As ImportExportDetail

  ''' <summary>
  ''' Computed on each read, not stored. It returns the attached AccountStatus object's Status, or
  ''' an empty string when no object is attached. For example, an account with Status = 3 but no
  ''' navigation object yields an empty string, not "3".
  ''' </summary>
  Public ReadOnly Property StatusDescription As String
    Get
      ' Starting from String.Empty gives the missing-object case its result without an Else
      ' branch.
      Dim Result As String = String.Empty
      If Not Me.AccountStatusNavigationProperty Is Nothing Then
        ' Assigned as-is: only a missing related object, not a missing value inside it, is
        ' replaced by the empty default.
        Result = Me.AccountStatusNavigationProperty.Status
      End If
      Return Result
    End Get
  End Property

  ''' <summary>
  ''' Follows the same pattern as StatusDescription: it reads SegmentCode from the attached
  ''' sub-segment object on every access and returns an empty string when none is attached, so a
  ''' missing object never causes a null dereference here.
  ''' </summary>
  Public ReadOnly Property SegmentCode As String
    Get
      Dim Result As String = String.Empty
      If Not Me.MarketSubsegmentNavigationProperty Is Nothing Then
        ' The value comes only from the navigation object, never from the MarketSubSegment string
        ' above.
        Result = Me.MarketSubsegmentNavigationProperty.SegmentCode
      End If
      Return Result
    End Get
  End Property

End Class
