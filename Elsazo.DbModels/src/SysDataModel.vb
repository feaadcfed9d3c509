' Gives callers one object that exposes many typed Entity Framework entity sets, all taken from a
' single DbContext. The object either builds its own context from a connection string or wraps one
' the caller supplies. Every set is bound once in the DbContext constructor, and the
' connection-string constructor chains into it. The private ownership flag links construction to
' disposal: Dispose releases the context only when this object created it, and leaves a caller's
' context open.
Imports Elsazo.DbModels.SysData
Imports System.Data.Entity

Public Class SysDataModel
    Implements IDisposable
    ''' <summary>
    ''' All the DbSet properties below come from this one context, so changes tracked through any of
    ''' them are saved together by a single SaveChanges on it. It is Friend, so only code in this
    ''' assembly can reach the context directly.
    ''' </summary>
    Friend Property DbContext As DbContext

    ''' <summary>
    ''' True only when the connection-string constructor created the context. It stays False for a
    ''' context passed in from outside, and Dispose reads it to decide whether to dispose DbContext.
    ''' </summary>
    Private _localdbcontext As Boolean

    ''' <summary>
    ''' Each set property is filled in the DbContext constructor, in a different order from this
    ''' list. Adding an entity set needs both a property here and a matching assignment there, or
    ''' the property stays Nothing.
    ''' </summary>
    Public Property SysRoles As  DbSet(Of SysRole) 
    Public Property SysRoleEntries As   DbSet(Of SysRoleEntry) 
    Public Property SysUsers As  DbSet(Of SysUser) 
    Public Property SysCompanies As   DbSet(Of SysCompany) 
    Public Property SysCompanyContacts As   DbSet(Of SysCompanyContact) 
    Public Property SysCompanyTeams As   DbSet(Of SysCompanyTeam)
    Public Property SysCompanyPrimaryTeams As DbSet(Of SysCompanyPrimaryTeam)
    Public Property SysCompanySubTeams As DbSet(Of SysCompanySubTeam)
    Public Property SysCompanyTypes As   DbSet(Of SysCompanyType) 
    Public Property SysCompanyTeamContacts As   DbSet(Of SysCompanyTeamContact) 
    Public Property SysCompanyBranches As   DbSet(Of SysCompanyBranch) 
    Public Property SysCompanyBranchContacts As   DbSet(Of SysCompanyBranchContact) 
    Public Property SysCompanySuppliers As   DbSet(Of SysCompanySupplier) 
    Public Property SysCountryPorts As DbSet(Of SysCountryPort)
    Public Property SysCompanySupplierContacts As   DbSet(Of SysCompanySupplierContact) 
    Public Property SysUserGroups As   DbSet(Of SysUserGroup) 
    Public Property SysCountries As   DbSet(Of SysCountry) 
    Public Property SysPersons As DbSet(Of SysPerson)
    Public Property SysPersonTags As DbSet(Of SysPersonTag)
    Public Property SysAdministrativeRegions As DbSet(Of SysAdministrativeRegion)
    ''' <summary>
    ''' The property name does not match its entity type; this set holds SysHomePage rows.
    ''' </summary>
    Public Property SysHomePageToolbar As   DbSet(Of SysHomePage) 
    Public Property SysHomePageGroups As   DbSet(Of SysHomePageGroup) 
    Public Property SysUserActivities As DbSet(Of SysUserActivity) 
    Public Property SysTermsandConditions As DbSet(Of SysTermandCondition) 
    Public Property SysLanguages As DbSet(Of SysLanguage) 
    ''' <summary>
    ''' This set holds SysCountryState rows even though it is named SysStates.
    ''' </summary>
    Public Property SysStates As  DbSet(Of SysCountryState)
    Public Property SysCities As  DbSet(Of SysCity)
    Public Property SysPostCodes As  DbSet(Of SysPostCode)
    Public Property SysServiceOfferings As DbSet(Of SysServiceOffering)
    Public Property SysServiceLevels As DbSet(Of SysServiceLevel)
    Public Property SysUsersNetworkAccessLevel As DbSet(Of SysUserNetworkAccessLevel)
    Public Property SysIpv4Ranges As DbSet(Of SysIpv4Range)
    Public Property SysPhoneNumberingPlans As DbSet(Of SysPhoneNumberingPlan)
    Public Property SysCurrencies As DbSet(Of SysCurrency)
    Public Property SysCurrencyRates As DbSet(Of SysCurrencyRate)
    Public Property SysTagRules As DbSet(Of SysTagRule)
    Public Property SysTagRuleConditions As DbSet(Of SysTagRuleCondition)
    ''' <summary>
    ''' The set holds SysTagRuleCriterion rows, next to the rule and condition sets above.
    ''' </summary>
    Public Property SysTagRuleConditionCriteria As DbSet(Of SysTagRuleCriterion)

    Public Property SysCompanyKeyPersonTypes As DbSet(Of SysCompanyKeyPersonType)
    Public Property SysCompanyKeyPersons As DbSet(Of SysCompanyKeyPerson)
    Public Property SysCurrencyFixedRates As DbSet(Of SysCurrencyFixedRate)
    Public Property SysCompanyOtherProperties As DbSet(Of SysCompanyOtherProperty)
    Public Property SysSuburbs As DbSet(Of SysSuburb)
    Public Property SysCompanyRelations As DbSet(Of SysCompanyRelation)
    Public Property SysAddresses As DbSet(Of SysAddress)
    Public Property SysCompanyBranchTypes As DbSet(Of SysCompanyBranchType)
    Public Property SysCompanyRelationTypes As DbSet(Of SysCompanyRelationType)
    Public Property SysBranchOtherProperties As DbSet(Of SysBranchOtherProperty)
    Public Property SysTeamOtherProperties As DbSet(Of SysTeamOtherProperty)
    Public Property SysSupplierOtherProperties As DbSet(Of SysSupplierOtherProperty)
    Public Property SysCountryOtherProperties As DbSet(Of SysCountryOtherProperty)
    Public Property SysGeoZones As DbSet(Of SysGeoZone)
    Public Property SysCarriers As DbSet(Of SysCarrier)
    Public Property SysCarrierFlights As DbSet(Of SysCarrierFlight)
    Public Property SysCityNameVariations As DbSet(Of SysCityNameVariation)
    Public Property SysCountryGroups As DbSet(Of SysCountryGroup)
    Public Property SysOtherIpv4Ranges As DbSet(Of SysOtherIpv4Range)
    Public Property SysCountryIpv4Ranges As DbSet(Of SysCountryIpv4Range)
    Public Property SysCompanyIpv4Ranges As DbSet(Of SysCompanyIpv4Range)
    Public Property SysUserNetworkAccessLevelExceptionRanges As DbSet(Of SysUserNetworkAccessLevelException)
    Public Property SysCostCenters As DbSet(Of SysCostCenter)
    Public Property SysProfitCenters As DbSet(Of SysProfitCenter)
    ''' <summary>
    ''' The only set here without the Sys prefix on its property name; its entity type is
    ''' SysBranchesVendor.
    ''' </summary>
    Public Property BranchesVendor As DbSet(Of SysBranchesVendor)

    ''' <summary>
    ''' The context is built from the connection string, and the sets are bound through the other
    ''' constructor. Me.New must be the first statement, so the ownership flag can only be set after
    ''' all sets are assigned. Until then the flag holds its default of False.
    ''' </summary>
    Public Sub New(ConnectionString As String)
        Me.New(New SysDataDbContext(ConnectionString))
        _localdbcontext = True
    End Sub

    ''' <summary>
    ''' Binds every set to the given context without taking ownership, so Dispose on this object
    ''' will not close it and the caller stays responsible for disposing it. The context must not be
    ''' Nothing, because the first Set call below would then throw.
    ''' </summary>
    Public Sub New(DbContext As DbContext)
        Me.DbContext = DbContext

        ' Set(Of T) returns the context's own set for the entity type, so the property and the
        ' context share the same tracked entities.
        SysRoles = DbContext.Set(Of SysRole)
        SysRoleEntries = DbContext.Set(Of SysRoleEntry)
        SysUsers = DbContext.Set(Of SysUser)
        SysCompanies = DbContext.Set(Of SysCompany)
        SysCompanyContacts = DbContext.Set(Of SysCompanyContact)
        SysCompanyTeams = DbContext.Set(Of SysCompanyTeam)
        SysCompanyPrimaryTeams = DbContext.Set(Of SysCompanyPrimaryTeam)
        SysCompanySubTeams = DbContext.Set(Of SysCompanySubTeam)
        SysCompanyTypes = DbContext.Set(Of SysCompanyType)
        SysCompanyTeamContacts = DbContext.Set(Of SysCompanyTeamContact)
        SysCompanyBranches = DbContext.Set(Of SysCompanyBranch)
        SysCompanyBranchContacts = DbContext.Set(Of SysCompanyBranchContact)
          SysCompanySuppliers = DbContext.Set(Of SysCompanySupplier)
        SysCompanySupplierContacts = DbContext.Set(Of SysCompanySupplierContact)
        SysCountryPorts = DbContext.Set(Of SysCountryPort)
        SysUserGroups = DbContext.Set(Of SysUserGroup)
        SysCountries = DbContext.Set(Of SysCountry)
        SysPersons = DbContext.Set(Of SysPerson)
        SysPersonTags = DbContext.Set(Of SysPersonTag)
        SysAdministrativeRegions = DbContext.Set(Of SysAdministrativeRegion)
        SysHomePageToolbar = DbContext.Set(Of SysHomePage)
        SysUserActivities = DbContext.Set(Of SysUserActivity)
        SysHomePageGroups = DbContext.Set(Of SysHomePageGroup)
        SysTermsandConditions = DbContext.Set(Of SysTermandCondition)
        SysStates = DbContext.Set(Of SysCountryState)
        SysCities = DbContext.Set(Of SysCity)
        SysPostCodes = DbContext.Set(Of SysPostCode)
        SysServiceOfferings = DbContext.Set(Of SysServiceOffering)
        SysLanguages = DbContext.Set(Of SysLanguage)
        SysServiceLevels = DbContext.Set(Of SysServiceLevel)
        SysUsersNetworkAccessLevel = DbContext.Set(Of SysUserNetworkAccessLevel)
        SysIpv4Ranges = DbContext.Set(Of SysIpv4Range)
        SysPhoneNumberingPlans = DbContext.Set(Of SysPhoneNumberingPlan)
        SysCurrencies = DbContext.Set(Of SysCurrency)
        SysCurrencyRates = DbContext.Set(Of SysCurrencyRate)
        SysTagRules = DbContext.Set(Of SysTagRule)
        SysTagRuleConditions = DbContext.Set(Of SysTagRuleCondition)
        SysTagRuleConditionCriteria = DbContext.Set(Of SysTagRuleCriterion)

        SysCompanyKeyPersonTypes = DbContext.Set(Of SysCompanyKeyPersonType)
        SysCompanyKeyPersons = DbContext.Set(Of SysCompanyKeyPerson)

        SysCurrencyFixedRates = DbContext.Set(Of SysCurrencyFixedRate)

        SysCompanyOtherProperties = DbContext.Set(Of SysCompanyOtherProperty)
        SysSuburbs = DbContext.Set(Of SysSuburb)
        SysCompanyRelations = DbContext.Set(Of SysCompanyRelation)
        SysAddresses = DbContext.Set(Of SysAddress)
        SysCompanyBranchTypes = DbContext.Set(Of SysCompanyBranchType)
        SysCompanyRelationTypes = DbContext.Set(Of SysCompanyRelationType)
        SysBranchOtherProperties = DbContext.Set(Of SysBranchOtherProperty)
        SysTeamOtherProperties = DbContext.Set(Of SysTeamOtherProperty)
        SysSupplierOtherProperties = DbContext.Set(Of SysSupplierOtherProperty)
        SysCountryOtherProperties = DbContext.Set(Of SysCountryOtherProperty)

        SysGeoZones = DbContext.Set(Of SysGeoZone)
        SysCarriers = DbContext.Set(Of SysCarrier)
        SysCarrierFlights = DbContext.Set(Of SysCarrierFlight)
        SysCityNameVariations = DbContext.Set(Of SysCityNameVariation)

        SysCountryGroups = DbContext.Set(Of SysCountryGroup)
        SysOtherIpv4Ranges = DbContext.Set(Of SysOtherIpv4Range)
        SysCountryIpv4Ranges = DbContext.Set(Of SysCountryIpv4Range)
        SysCompanyIpv4Ranges = DbContext.Set(Of SysCompanyIpv4Range)
        SysUserNetworkAccessLevelExceptionRanges = DbContext.Set(Of SysUserNetworkAccessLevelException)
        SysCostCenters = DbContext.Set(Of SysCostCenter)
        SysProfitCenters = DbContext.Set(Of SysProfitCenter)
        BranchesVendor = DbContext.Set(Of SysBranchesVendor)
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Set after the first Dispose call so that later calls do nothing.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' On a repeated call, the whole cleanup is skipped and the context is disposed at most
        ' once.
        If Not Me.disposedValue Then
            ' The context is a managed object, so it is only touched on the explicit Dispose path
            ' (disposing = True) and not from a finalizer.
            If disposing Then
                ' Only an owned context is disposed. After that, every set property on this object
                ' refers to a disposed context and must not be used again. An external context is
                ' left open for its creator.
                If _localdbcontext Then DbContext.Dispose()
            End If
        End If
        ' Marks the object as disposed whether or not there was anything to release, which covers
        ' the case of an external context too.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True) 
        ' Tells the runtime not to finalize this instance, because cleanup has already run on the
        ' explicit path. This is the standard pattern for derived classes that might add a
        ' finalizer.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
