''' <summary>
''' The 003 SysData rules that the web services' DAL rests on, over 003's model in an in-memory
''' database. CompanyHelper and CountryHelper cache by code for the whole process, so each test
''' uses codes of its own.
''' </summary>
Public Class Part003SysDataTests

    ''' <summary>
    ''' A context with the SysData model, as 015's DAL builds it.
    ''' </summary>
    Private Class SysDataContext
        Inherits System.Data.Entity.DbContext

        Public Sub New()
            ' Effort's transient connection is an in-memory store that lives only as long as the
            ' connection. True hands the connection to the context, so disposing the context at
            ' the end of each test drops all its data.
            MyBase.New(Effort.DbConnectionFactory.CreateTransient(), True)
        End Sub

        Protected Overrides Sub OnModelCreating(ModelBuilder As System.Data.Entity.DbModelBuilder)
            Models.BuildSysDataModel(ModelBuilder)
            ' The in-memory store names its column types its own way.
            ModelBuilder.Entity(Of SysCurrencyRate).Property(Function(o) o.RateDate).HasColumnType("datetime")
            ModelBuilder.Entity(Of SysUserActivity).Property(Function(o) o.Id).HasColumnType("int64")
            ModelBuilder.Entity(Of SysLanguage).Property(Function(o) o.Code).HasColumnType("string")
        End Sub
    End Class

    ''' <summary>
    ''' The same context with System_Settings mapped as well, for the stack numbers.
    ''' </summary>
    Private Class SettingsContext
        Inherits SysDataContext

        Protected Overrides Sub OnModelCreating(ModelBuilder As System.Data.Entity.DbModelBuilder)
            MyBase.OnModelCreating(ModelBuilder)
            ' The SysData model comes first, then the settings model is added on top, so DbSetting
            ' is mapped only in this context.
            Models.BuildDbSettingsModel(ModelBuilder)
        End Sub
    End Class

    ''' <summary>
    ''' GeoZoneCode Z1 and CurrencyCode USD point at the rows NewContext seeds, so a country built
    ''' here saves without a dangling reference.
    ''' </summary>
    Private Shared Function NewCountry(Code As String, TimeZone As Decimal) As SysCountry
        Return New SysCountry With {.Code = Code, .Name = "Country " & Code, .ISOCode = Code & "X", .ISONumber = "999",
                                    .CurrencyCode = "USD", .GeoZoneCode = "Z1", .TimeZone = TimeZone,
                                    .GeoPosition = New SysGeoPosition}
    End Function

    ''' <summary>
    ''' Seeds zone Z1, currency USD and company types 1 and Client before the given countries.
    ''' SaveChanges runs here so the helpers that read the store already find these rows.
    ''' </summary>
    Private Shared Function NewContext(ParamArray Countries As SysCountry()) As SysDataContext
        Dim ctx As New SysDataContext
        ctx.Set(Of SysGeoZone).Add(New SysGeoZone With {.Code = "Z1", .Description = "Zone"})
        ctx.Set(Of SysCurrency).Add(New SysCurrency With {.Code = "USD", .ISONumber = "840", .Symbol = "$"})
        ctx.Set(Of SysCompanyType).Add(New SysCompanyType With {.Id = 1, .Name = "Entity"})
        ctx.Set(Of SysCompanyType).Add(New SysCompanyType With {.Id = SysCompanyType.Client, .Name = "Client"})
        ctx.Set(Of SysCountry).AddRange(Countries)
        ctx.SaveChanges()
        Return ctx
    End Function

    ''' <summary>
    ''' TypeId defaults to 1, the "Entity" type seeded in NewContext. Passing SysCompanyType.Client
    ''' makes a client company instead.
    ''' </summary>
    Private Shared Function NewCompany(Id As Integer, Code As String, CountryCode As String, TimeZone As Decimal?, Optional TypeId As Byte = 1) As SysCompany
        Return New SysCompany With {.Id = Id, .Code = Code, .Name = Code, .CountryCode = CountryCode, .TypeId = TypeId,
                                    .TimeZone = TimeZone, .BusinessWeek = New SysBusinessWeek}
    End Function

    <Fact>
    Public Sub GetLocalTime_UsesTheEntityTimeZone_ElseItsCountry_AndNoneForAClient()
        Using ctx = NewContext(NewCountry("L1", 3D))
            ctx.Set(Of SysCompany).Add(NewCompany(101, "LTA", "L1", 5.5D))
            ctx.Set(Of SysCompany).Add(NewCompany(102, "LTB", "L1", Nothing))
            ctx.Set(Of SysCompany).Add(NewCompany(103, "LTC", "L1", 5.5D, SysCompanyType.Client))
            ctx.SaveChanges()

            ' Worked example: 10:00 UTC plus LTA's own 5.5 hours gives 15:30. LTB has no offset,
            ' so its country L1's 3 hours give 13:00.
            Dim serverTime As New DateTime(2026, 1, 10, 10, 0, 0, DateTimeKind.Utc)
            Dim helper = ctx.SysData().CompanyHelper()
            ' An entity in another time zone gets its own offset, by code or by id.
            Assert.Equal(New DateTime(2026, 1, 10, 15, 30, 0), helper.GetLocalTime(serverTime, "LTA"))
            ' "101" is LTA's id written as text, so the same lookup accepts either an id or a
            ' code.
            Assert.Equal(New DateTime(2026, 1, 10, 15, 30, 0), helper.GetLocalTime(serverTime, "101"))
            ' Without an offset of its own, the entity's country decides.
            Assert.Equal(New DateTime(2026, 1, 10, 13, 0, 0), helper.GetLocalTime(serverTime, "LTB"))
            ' A client company and an unknown code have no local time.
            Assert.Equal(Date.MinValue, helper.GetLocalTime(serverTime, "LTC"))
            ' An unknown code gives Date.MinValue, not an exception, just as a client company
            ' does.
            Assert.Equal(Date.MinValue, helper.GetLocalTime(serverTime, "LTX"))
        End Using
    End Sub

    <Fact>
    Public Sub TryGetCountry_FindsAKnownCode_AndNotAnUnknownOne()
        Using ctx = NewContext(NewCountry("K1", 2D))
            Dim helper = ctx.SysData().CountryHelper()
            Dim country As SysCountry = Nothing

            ' The out parameter is filled with the stored country on success and left as Nothing
            ' when the code is unknown.
            Assert.True(helper.TryGetCountry("K1", country))
            Assert.Equal("Country K1", country.Name)

            country = Nothing
            Assert.False(helper.TryGetCountry("K9", country))
            Assert.Null(country)
            ' Asked again, the unknown code stays unknown.
            Assert.False(helper.TryGetCountry("K9"))
        End Using
    End Sub

    <Fact>
    Public Sub ResolveAddress_FitsAPostCodeToTheCountryMask_AndRejectsOneThatFitsNone()
        Dim country = NewCountry("P1", 0D)
        country.PostCodeOption = "A"
        ' The in-memory store cannot turn text into numbers, so the first part of these post codes,
        ' which the post code existence check ranges over, holds no digits.
        country.PostCodeMask1 = "AA NNN"
        ' "AB 123" has two letters, so after reshaping it fits the first mask and not this
        ' three-letter one.
        country.PostCodeMask2 = "AAA NNN"
        Using ctx = NewContext(country)
            Dim company = NewCompany(201, "PCA", "P1", Nothing)
            Dim city As New SysCity With {.Id = 1, .Name = "PORTOWN", .CountryCode = "P1"}
            ' The offering's product groups, product types and service mode equal those of the
            ' address below. Its company's code and its own code are what come back as CompanyCode
            ' PCA and LocationCode PTW.
            Dim offering As New SysServiceOffering With {.CountryCode = "P1", .Company = company, .Code = "PTW",
                                                         .ProductGroups = "EXP", .ProductTypes = "PDX", .ServiceMode = "DLV"}
            ' The prefix carries the mask's space, matching the reshaped "AB 123" rather than the
            ' entered "AB-123".
            Dim postCode As New SysPostCode With {.CountryCode = "P1", .City = city, .PostCodePrefix = "AB ", .PostCodeFrom = "1", .PostCodeTo = "9"}
            postCode.ServiceOfferings.Add(offering)
            ctx.Set(Of SysPostCode).Add(postCode)
            ctx.SaveChanges()

            Dim helper = ctx.SysData().AddressHelper()

            ' "AB-123", cleaned to "AB123", fits no mask; reshaped to "AA NNN" it matches.
            Dim fits As New AddressResolveData With {.CountryCode = "P1", .CityName = "PORTOWN", .ZipCode = "AB-123",
                                                     .ProductGroups = "EXP", .ProductTypes = "PDX", .ServiceMode = "DLV"}
            helper.ResolveAddress(fits)
            Assert.Equal(AddressResolveStatus.Success, fits.Status)
            Assert.Equal("AB 123", fits.ZipCode)
            Assert.Equal("PCA", fits.CompanyCode)
            Assert.Equal("PTW", fits.LocationCode)

            ' "12345" holds no letters, so it fits neither mask and fails on the zip code before
            ' any product fields are needed.
            Dim fitsNone As New AddressResolveData With {.CountryCode = "P1", .CityName = "PORTOWN", .ZipCode = "12345"}
            helper.ResolveAddress(fitsNone)
            Assert.Equal(AddressResolveStatus.InvalidZipCode, fitsNone.Status)
            ' The message carries the code exactly as it was entered.
            Assert.Equal("Invalid zip code (12345)", fitsNone.ErrorDescription)
        End Using
    End Sub

    <Fact>
    Public Sub GetLocalTime_FindsAnEntityAddedAfterALookupMissedIt()
        Using ctx = NewContext(NewCountry("L2", 2D))
            Dim serverTime As New DateTime(2026, 1, 10, 10, 0, 0, DateTimeKind.Utc)
            Dim helper = ctx.SysData().CompanyHelper()
            ' Both lookups miss here. The same helper is used again below to show that a miss is
            ' not remembered once the company exists.
            Assert.Equal(Date.MinValue, helper.GetLocalTime(serverTime, "LTD"))
            Assert.Equal(Date.MinValue, helper.GetLocalTime(serverTime, "104"))

            ctx.Set(Of SysCompany).Add(NewCompany(104, "LTD", "L2", Nothing))
            ctx.SaveChanges()

            ' LTD has no offset of its own, so its country L2's 2 hours turn 10:00 UTC into 12:00,
            ' by code and by id alike.
            Assert.Equal(New DateTime(2026, 1, 10, 12, 0, 0), helper.GetLocalTime(serverTime, "LTD"))
            Assert.Equal(New DateTime(2026, 1, 10, 12, 0, 0), helper.GetLocalTime(serverTime, "104"))
        End Using
    End Sub

    <Fact>
    Public Sub ResolveAddress_PutsTheMaskHyphenIntoACodeEnteredWithoutIt()
        Dim country = NewCountry("P2", 0D)
        country.PostCodeOption = "A"
        ' The hyphen sits in the mask itself, so it is a fixed character of the post code and not
        ' a separator to be cleaned away.
        country.PostCodeMask1 = "AA-NNN"
        Using ctx = NewContext(country)
            Dim city As New SysCity With {.Id = 2, .Name = "HYTOWN", .CountryCode = "P2"}
            Dim offering As New SysServiceOffering With {.CountryCode = "P2", .Company = NewCompany(202, "PCB", "P2", Nothing), .Code = "HYT",
                                                         .ProductGroups = "EXP", .ProductTypes = "PDX", .ServiceMode = "DLV"}
            Dim postCode As New SysPostCode With {.CountryCode = "P2", .City = city, .PostCodePrefix = "AB-", .PostCodeFrom = "1", .PostCodeTo = "9"}
            postCode.ServiceOfferings.Add(offering)
            ctx.Set(Of SysPostCode).Add(postCode)
            ctx.SaveChanges()

            Dim address As New AddressResolveData With {.CountryCode = "P2", .CityName = "HYTOWN", .ZipCode = "AB123",
                                                        .ProductGroups = "EXP", .ProductTypes = "PDX", .ServiceMode = "DLV"}
            ctx.SysData().AddressHelper().ResolveAddress(address)
            Assert.Equal(AddressResolveStatus.Success, address.Status)
            ' "AB123" was typed without the hyphen, and it comes back with the mask's hyphen
            ' inserted after the two letters.
            Assert.Equal("AB-123", address.ZipCode)
        End Using
    End Sub

    <Fact>
    Public Sub GetDbSettingNewStackNumber_StoresOnlyItsOwnRow_AndLeavesTheCallersChangesPending()
        Using ctx As New SettingsContext
            ' The counter is stored as the text "41", and the next number handed out is one more
            ' than it.
            ctx.Set(Of DbSetting).Add(New DbSetting With {.SettingType = SettingType.EntityLevelSetting, .SettingKey = "WB", .SettingID = 7, .Value = "41"})
            ctx.SaveChanges()

            ' The caller adds a zone and asks for the next number before its own save.
            Dim zone As New SysGeoZone With {.Code = "SZ", .Description = "Pending"}
            ctx.Set(Of SysGeoZone).Add(zone)
            ' 41 plus 1 gives 42, asked for while the zone is still an unsaved addition.
            Assert.Equal(42L, ctx.GetDbSettingNewStackNumber(SettingType.EntityLevelSetting, "WB", 7))

            ' The zone is still Added and absent from the store, so the call saved only its own
            ' setting row and not the caller's pending changes.
            Assert.Equal(System.Data.Entity.EntityState.Added, ctx.Entry(zone).State)
            Assert.False(ctx.Set(Of SysGeoZone).AsNoTracking().Any(Function(z) z.Code = "SZ"))
            ' AsNoTracking reads the store rather than the tracked copy, which proves "42" was
            ' written.
            Assert.Equal("42", ctx.Set(Of DbSetting).AsNoTracking().Single(Function(s) s.SettingKey = "WB").Value)
        End Using
    End Sub

    <Fact>
    Public Sub GetDbSettingNewStackNumber_GivesZeroForAKeyWithNoRowAndNoDefault()
        Using ctx As New SettingsContext
            ' A key with no row gives 0 whether or not a default is asked for.
            Assert.Equal(0L, ctx.GetDbSettingNewStackNumber(SettingType.EntityLevelSetting, "NONE", 8))
            Assert.Equal(0L, ctx.GetDbSettingNewStackNumber(SettingType.EntityLevelSetting, "NONE", 8, ReturnDefault:=False))
            ' Asking for a missing key does not create its row.
            Assert.False(ctx.Set(Of DbSetting).Any())
        End Using
    End Sub

End Class
