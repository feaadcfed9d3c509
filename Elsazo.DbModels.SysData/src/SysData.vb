''' <summary>
''' Plain data classes that only store property values and have no other behaviour. Most references
''' appear twice: once as an object property and once as a matching key property such as CompanyId
''' or CountryCode, and nothing here keeps the two in step. Two abstract bases hold shared columns:
''' SysIpv4Range for address ranges with created and modified audit fields, and SysOtherProperty for
''' typed name/value slots. Each of their subclasses adds only an owner key or owner reference, or
''' nothing. Classes that hold a collection create an empty HashSet in their constructor, so a new
''' instance never exposes Nothing there.
''' </summary>
Public Class SysCompanyRelation
    Public Property Company As SysCompany
    Public Property CompanyId As Integer
    Public Property RelatedCompany As SysCompany
    Public Property RelatedCompanyId As Integer
    Public Property RelationType As SysCompanyRelationType
    Public Property RelationTypeId As Integer
End Class

Public Class SysCompanyRelationType
    Public Property Id As Integer
    Public Property Name As String

End Class

Public Class SysCompanyTeamContact
    Public Property TeamId As Integer
    Public Property PersonId As Integer
    Public Property DisplayOrder As Integer

    Public Property Team As SysCompanyTeam
    Public Property Person As SysPerson
End Class

Public Class SysCompanySupplierContact
    Public Property SupplierId As Integer
    Public Property PersonId As Integer
    Public Property DisplayOrder As Integer

    Public Property Supplier As SysCompanySupplier
    Public Property Person As SysPerson
End Class

Public Class SysCurrencyFixedRate

    Public Property CurrencyCode As String
    ''' <summary>
    ''' XRate is a plain Decimal, and nothing here rejects a zero or negative value.
    ''' </summary>
    Public Property XRate As Decimal

    Public Property Currency As SysCurrency

End Class

''' <summary>
''' Both coordinates are nullable, so a position may hold one, both or neither, and no range check
''' is made on either value.
''' </summary>
Public Class SysGeoPosition
    Public Property Longitude As Nullable(Of Decimal)
    Public Property Latitude As Nullable(Of Decimal)

End Class

Public MustInherit Class SysIpv4Range

    Public Property Id As Integer
    ''' <summary>
    ''' Long rather than Integer, so values up to 4294967295 fit. Nothing here checks that Ipv4From
    ''' is not greater than Ipv4To.
    ''' </summary>
    Public Property Ipv4From As Long
    Public Property Ipv4To As Long
    Public Property Reference As String

    Public Property CreatedBy As String
    Public Property CreatedDate As Nullable(Of DateTime)
    Public Property ModifiedDate As Nullable(Of DateTime)
    Public Property ModifiedBy As String

End Class

Public Class SysOtherIpv4Range
    Inherits SysIpv4Range

End Class

Public Class SysCountryIpv4Range
    Inherits SysIpv4Range

    Public Property CountryCode As String
    Public Property Country As SysCountry
End Class

Public Class SysCompanyIpv4Range
    Inherits SysIpv4Range

    Public Property CompanyId As Integer
    Public Property Company As SysCompany
    ''' <summary>
    ''' Nullable, so a range can belong to a company as a whole with no branch set.
    ''' </summary>
    Public Property CompanyBranchId As Nullable(Of Integer)
    Public Property ComapnyBranch As SysCompanyBranch
End Class

Public Class SysUserNetworkAccessLevelException
    Inherits SysIpv4Range
End Class


Public Class SysLanguage
    Public Property Code As String
    Public Property Name As String
    Public Property DisplayName As String
    Public Property Orientation As String

End Class

''' <summary>
''' Each kind of value has its own slot, and all of them can be empty. The class does not enforce
''' that exactly one is filled, so readers must know which slot a given PropertyName uses.
''' </summary>
Public MustInherit Class SysOtherProperty

    Public Property PropertyName As String
    Public Property PropertyValueString As String
    Public Property PropertyValueNumber As Nullable(Of Decimal)
    Public Property PropertyValueBinary As Byte()
    Public Property PropertyValueDate As Nullable(Of DateTime)
    Public Property PropertyValueBoolean As Nullable(Of Boolean)

End Class

Public Class SysCityOtherProperty
    Inherits SysOtherProperty
    Public Property CityId As Integer
End Class

Public Class SysCountryOtherProperty
    Inherits SysOtherProperty
    Public Property CountryCode As String

End Class

Public Class SysCompanyOtherProperty
    Inherits SysOtherProperty
    Public Property CompanyId As Integer

End Class
Public Class SysBranchOtherProperty
    Inherits SysOtherProperty
    Public Property BranchId As Integer

End Class

Public Class SysSupplierOtherProperty
    Inherits SysOtherProperty
    Public Property SupplierId As Integer

End Class

Public Class SysTeamOtherProperty
    Inherits SysOtherProperty
    Public Property TeamId As Integer

End Class

Public Class SysPersonTag

    Public Property Id As Integer
    Public Property Name As String
    Public Property TagRule As SysTagRule
    ''' <summary>
    ''' Nullable, so a tag may exist without any rule, while Persons starts as an empty set from the
    ''' constructor.
    ''' </summary>
    Public Property TagRuleId As Nullable(Of Integer)

    Public Sub New()
        Me.Persons = New HashSet(Of SysPerson)
    End Sub

    Public Property Persons As ICollection(Of SysPerson)
End Class


Public Class SysPhoneNumberingPlan
    Public Property CNS As Long
    Public Property CountryCode As String
    Public Property Country As SysCountry
    Public Property Type As String
    Public Property Location As String
    ''' <summary>
    ''' These lengths are Shorts, and nothing here checks that MinSubNoLength is not greater than
    ''' MaxSubNoLength.
    ''' </summary>
    Public Property AreaCodeLength As Short
    Public Property MinSubNoLength As Short
    Public Property InternationalCode As Short
    Public Property MaxSubNoLength As Short
    Public Property Registrar As String
    Public Property CreatedBy As String
    ''' <summary>
    ''' Unlike ModifiedDate this is not nullable, so an unset value reads as the Date default,
    ''' midnight on 1 January of year 1.
    ''' </summary>
    Public Property TS As Date
    Public Property NationalSignificantNumber As String
    Public Property ModifiedDate As Nullable(Of Date)
    Public Property ModifiedBy As String

End Class

Public Class SysCarrier
    Public Property Code As String
    Public Property Number As String
    Public Property Name As String


    Public Sub New()
        Me.Flights = New HashSet(Of SysCarrierFlight)
    End Sub

    Public Property Flights As ICollection(Of SysCarrierFlight)


    ''' <summary>
    ''' Nothing is a separate state from False here and in E_AWB, while Active is a plain Boolean
    ''' that defaults to False.
    ''' </summary>
    Public Property LHRepInc As Nullable(Of Boolean)
    Public Property Active As Boolean
    Public Property URL As String
    Public Property CustomerId As Nullable(Of Integer)
    Public Property E_AWB As Nullable(Of Boolean)

End Class
