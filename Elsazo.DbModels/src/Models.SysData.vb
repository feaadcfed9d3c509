' Configures the Entity Framework 6 code-first mapping for the sysdata schema. BuildSysDataModel
' receives a DbModelBuilder and uses one With block per entity or complex type to name the table,
' set keys, string widths and decimal precision, and declare relationships with their foreign
' keys, join tables and delete behaviour. Roles, role entries, teams and IPv4 ranges each keep
' several classes in one table, told apart by a discriminator column. Many keys are assigned by
' the application rather than the database, and some one-to-one links share a key. The
' configuration only takes effect when the method runs against the builder before its model is
' built.
Imports Elsazo.Core
Imports Elsazo.Core.Data
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data
Imports System.Data.Entity
Imports Elsazo.DbModels.SysData

Partial Public Class Models


    ''' <summary>
    ''' Only records configuration on the builder. DbModelBuilder reads it when the model is built,
    ''' so this must be called before that point. Each block configures one type, and relationships
    ''' point between the blocks by navigation and key properties.
    ''' </summary>
    Public Shared Sub BuildSysDataModel(ModelBuilder As System.Data.Entity.DbModelBuilder)

        With ModelBuilder.Entity(Of SysUser)()
            ' Every ToTable call in this method puts its table in the sysdata schema. The key Id
            ' is not database-generated, so the caller must set it before insert, and a repeated
            ' Id fails on save.
            .ToTable("Users", "sysdata")

            'PK
            .HasKey(Function(o) o.Id).Property(Function(o) o.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)

            ' Both strings are required and non-Unicode, so they become NOT NULL varchar columns.
            ' Values longer than 50 or 250 characters are rejected when saved.
            .Property(Function(o) o.AccountName).IsUnicode(False).IsRequired.HasMaxLength(50)
            .Property(Function(o) o.AccessCode).IsUnicode(False).IsRequired.HasMaxLength(250)


            'Many-Many
            .HasMany(Function(o) o.Groups).WithMany(Function(o) o.Users).Map(
                Sub(o)
                    ' The left key belongs to the side being configured (the user) and the right
                    ' key to the group. Each row pairs one UserId with one UserGroupId.
                    o.ToTable("UsersUserGroups", "sysdata")
                    o.MapLeftKey("UserId")
                    o.MapRightKey("UserGroupId")
                End Sub
            )

            ' Users link to roles directly through UsersRoles. This is separate from the
            ' UserGroupsRoles table, so a role held only through a group leaves no row here.
            .HasMany(Function(o) o.Roles).WithMany(Function(o) o.MemberUsers).Map(
                Sub(o)
                    o.ToTable("UsersRoles", "sysdata")
                    o.MapLeftKey("UserId")
                    o.MapRightKey("MembershipRoleId")
                End Sub
            )


            'Optional:Required
            .HasRequired(Function(o) o.Person).WithRequiredDependent(Function(o) o.User)

            ' The required one-to-one with Person just above makes the user the dependent side:
            ' SysUser.Id is also its key into Persons and must equal an existing person's Id. That
            ' is why neither key is database-generated. A network access level that any user
            ' references cannot be deleted, because cascade is off.
            .HasRequired(Function(o) o.NetworkAccessLevel).WithMany().HasForeignKey(Function(o) o.NetworkAccessLevelId).WillCascadeOnDelete(False)

        End With

        'User NetAccessLevel
        With ModelBuilder.Entity(Of SysUserNetworkAccessLevel)()
            ' Lookup table that users reference through NetworkAccessLevelId. The IPv4 range
            ' hierarchy also holds per-user exceptions in the Ipv4Ranges table.
            .ToTable("UsersNetworkAccessLevel", "sysdata")

            .Property(Function(o) o.Name).IsUnicode(False).HasMaxLength(50).IsRequired

        End With


        'Country
        With ModelBuilder.Entity(Of SysCountry)()
            ' Countries are keyed by Code. Addresses, companies, states, cities, ports, post
            ' codes, IPv4 ranges and numbering plans all use it through their CountryCode columns.
            .ToTable("Countries", "sysdata")


            ' The key is the Code property configured just below as a fixed-length, non-Unicode,
            ' two-character column, so a shorter value is space-padded by the char column.
            .HasKey(Function(o) o.Code)

            'Other Props
            .Property(Function(o) o.Code).IsUnicode(False).HasMaxLength(2).IsFixedLength
            ' ISONumber is kept as three fixed characters rather than a number, so a value such as
            ' "040" keeps its leading zero.
            .Property(Function(o) o.ISOCode).IsUnicode(False).HasMaxLength(3).IsFixedLength.IsRequired
            .Property(Function(o) o.ISONumber).IsUnicode(False).HasMaxLength(3).IsFixedLength.IsRequired
            .Property(Function(o) o.Name).IsUnicode(False).HasMaxLength(50).IsRequired
            ' A single optional fixed character. Only the length is constrained here.
            .Property(Function(o) o.PostCodeOption).IsUnicode(False).HasMaxLength(1).IsFixedLength
            ' Every country needs a currency, matched against SysCurrency.Code. With cascade off,
            ' a currency used by any country cannot be deleted.
            .HasRequired(Function(o) o.Currency).WithMany.HasForeignKey(Function(o) o.CurrencyCode).WillCascadeOnDelete(False)
            .HasOptional(Function(o) o.Manager).WithMany.HasForeignKey(Function(o) o.ManagerId).WillCascadeOnDelete(False)
            ' The inverse Countries collection on SysAdministrativeRegion is filled from
            ' AdministrativeRegionId. A null region simply leaves the country out of every
            ' region's list.
            .HasOptional(Function(o) o.AdministrativeRegion).WithMany(Function(o) o.Countries).HasForeignKey(Function(o) o.AdministrativeRegionId).WillCascadeOnDelete(False)
            ' WillCascadeOnDelete() with no argument turns cascade on, so deleting a country also
            ' deletes its CountryOtherProperties rows.
            .HasMany(Function(o) o.OtherProperties).WithRequired().HasForeignKey(Function(o) o.CountryCode).WillCascadeOnDelete()

            .Property(Function(o) o.AlternateName).IsUnicode(False).HasMaxLength(30)
            ' No maximum length is set, so Aliases maps to an unbounded varchar(max) column.
            .Property(Function(O) O.Aliases).IsUnicode(False)

            ' The masks are seven fixed slots of up to 15 characters each. An eighth mask would
            ' need a new property and column, not a new row.
            .Property(Function(O) O.PostCodeMask1).IsUnicode(False).HasMaxLength(15)
            .Property(Function(O) O.PostCodeMask2).IsUnicode(False).HasMaxLength(15)
            .Property(Function(O) O.PostCodeMask3).IsUnicode(False).HasMaxLength(15)
            .Property(Function(O) O.PostCodeMask4).IsUnicode(False).HasMaxLength(15)
            .Property(Function(O) O.PostCodeMask5).IsUnicode(False).HasMaxLength(15)
            .Property(Function(O) O.PostCodeMask6).IsUnicode(False).HasMaxLength(15)
            .Property(Function(O) O.PostCodeMask7).IsUnicode(False).HasMaxLength(15)

            ' These day and hour fields are plain varchar text. The columns enforce only their
            ' lengths, not any format.
            .Property(Function(O) O.WeekBegins).IsUnicode(False).HasMaxLength(27)
            .Property(Function(O) O.WeekEnds).IsUnicode(False).HasMaxLength(50)
            .Property(Function(O) O.BusHrsTime).IsUnicode(False).HasMaxLength(11)
            .Property(Function(O) O.LunchHrsTime).IsUnicode(False).HasMaxLength(11)

            ' decimal(3,1) allows three digits with one after the point, so the range is -99.9 to
            ' 99.9. An offset such as 5.5 fits exactly, while 5.75 cannot keep its second decimal.
            ' The value is required on countries but optional on companies and ports.
            .Property(Function(o) o.TimeZone).HasPrecision(3, 1).IsRequired
            ' Capital is the only Unicode string on the country, so it becomes nvarchar(100) and
            ' can hold non-Latin names.
            .Property(Function(o) o.Capital).IsUnicode.HasMaxLength(100)
        End With

        'geo position - Complex Type Config
        With ModelBuilder.ComplexType(Of SysGeoPosition)
            ' As a complex type, SysGeoPosition has no table of its own. Its two columns are added
            ' to the table of each entity that holds one. decimal(9,6) gives three integer digits
            ' and six decimals, so -180.000000 to 180.000000 fits. Because the column names are
            ' fixed, one entity can hold only one SysGeoPosition property without the columns
            ' clashing.
            .Property(Function(o) o.Longitude).HasPrecision(9, 6).HasColumnName("GeoLongitude")
            .Property(Function(o) o.Latitude).HasPrecision(9, 6).HasColumnName("GeoLatitude")
        End With

        'business week - Complex Type Config
        With ModelBuilder.ComplexType(Of SysBusinessWeek)

            ' These are also inlined into the owner's table under fixed names, with the same
            ' one-property-per-entity limit. The widths are 28, 155 and 47 varchar characters.
            .Property(Function(o) o.WorkingDays).IsUnicode(False).HasMaxLength(28).HasColumnName("WorkingDays")
            .Property(Function(o) o.BusinessExceptionDays).IsUnicode(False).HasMaxLength(155).HasColumnName("BusinessExceptionDays")
            .Property(Function(o) o.BusinessHours).IsUnicode(False).HasMaxLength(47).HasColumnName("BusinessHours")

        End With

        'Address
        With ModelBuilder.Entity(Of SysAddress)()

            ' The optional City link just below has no cascade, so a city still referenced by
            ' addresses cannot be deleted.
            .ToTable("Addresses", "sysdata")

            'Optional: Required 
            .HasOptional(Function(O) O.City).WithMany.HasForeignKey(Function(O) O.CityId).WillCascadeOnDelete(False)

            ' The composite key {CountryCode, StateName} is matched by position to
            ' SysCountryState's key {CountryCode, Name}, so the order inside New With must stay
            ' the same. CountryCode is also the address's required country key, so a linked state
            ' always belongs to the same country as the address.
            .HasOptional(Function(o) o.State).WithMany() _
            .HasForeignKey(Function(o) New With {o.CountryCode, o.StateName}).WillCascadeOnDelete(False)

            'other props
            .Property(Function(o) o.Telephone).IsUnicode(False).HasMaxLength(50)
            ' Phones, faxes and emails are numbered slots on the row, each with its own
            ' description column, rather than child rows.
            .Property(Function(o) o.TelephoneDesc).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Telephone2).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Telephone2Desc).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Telephone3).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Telephone3Desc).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Telephone4).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Telephone4Desc).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Fax).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.FaxDesc).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Fax2).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Fax2Desc).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Email).IsUnicode(False).HasMaxLength(100)
            .Property(Function(o) o.Email2).IsUnicode(False).HasMaxLength(100)
            .Property(Function(o) o.Email3).IsUnicode(False).HasMaxLength(100)

            ' These address lines do not call IsUnicode(False), so they become nvarchar(255) and
            ' accept non-Latin text, unlike the phone and email columns.
            .Property(Function(o) o.Line1).HasMaxLength(255)
            .Property(Function(o) o.Line2).HasMaxLength(255)
            .Property(Function(o) o.Line3).HasMaxLength(255)
            .Property(Function(o) o.Floor).HasMaxLength(255)
            .Property(Function(o) o.Appartment).HasMaxLength(255)

            ' PostCode is free varchar(50) text. No relationship to the PostCodes table is
            ' configured for it.
            .Property(Function(o) o.PostCode).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Building).HasMaxLength(50)
            .Property(Function(o) o.Description).HasMaxLength(255)
            ' Required, so every address has a country. The relationship on the next line has no
            ' cascade, so a country still used by an address cannot be deleted.
            .Property(Function(o) o.CountryCode).IsUnicode(False).IsRequired.HasMaxLength(2)
            .HasRequired(Function(O) O.Country).WithMany.HasForeignKey(Function(O) O.CountryCode).WillCascadeOnDelete(False)
        End With

        'Company
        With ModelBuilder.Entity(Of SysCompany)()

            ' Company Id is not database-generated, so it must be assigned before insert.
            .ToTable("Companies", "sysdata")

            'PK
            .HasKey(Function(o) o.Id).Property(Function(o) o.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)

            'Other Props
            .Property(Function(o) o.Code).IsUnicode(False).IsRequired.HasMaxLength(20)
            ' Both Code and Name are required varchar columns, limited to 20 and 50 characters.
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)


            'Branches
            .HasMany(Function(O) O.Branches).WithRequired(Function(O) O.Company).WillCascadeOnDelete(False)

            'Generic Props
            .HasMany(Function(o) o.OtherProperties).WithRequired().HasForeignKey(Function(o) o.CompanyId).WillCascadeOnDelete(True)

            ' Above this line, branches reference their company without cascade, while
            ' other-property rows are deleted together with the company. The home page group is
            ' optional and is not cascaded.
            .HasOptional(Function(O) O.HomePageGroup).WithMany.HasForeignKey(Function(O) O.HomePageGroupId).WillCascadeOnDelete(False)
            .Property(Function(o) o.CountryCode).IsUnicode(False).IsRequired.HasMaxLength(2)
            .HasRequired(Function(O) O.Country).WithMany.HasForeignKey(Function(O) O.CountryCode).WillCascadeOnDelete(False)
            .HasOptional(Function(O) O.Manager).WithMany.HasForeignKey(Function(O) O.ManagerId).WillCascadeOnDelete(False)
            ' Every company needs a type from CompanyTypes, whose Id values are assigned by the
            ' application.
            .HasRequired(Function(O) O.Type).WithMany.HasForeignKey(Function(O) O.TypeId).WillCascadeOnDelete(False)

            'Other props
            .Property(Function(o) o.TimeZone).HasPrecision(3, 1).IsOptional
            ' LegalName is Unicode and up to 1000 characters, whereas Name is non-Unicode and
            ' capped at 50.
            .Property(Function(o) o.LegalName).IsUnicode.HasMaxLength(1000)
            .Property(Function(o) o.Description).IsUnicode(False).HasMaxLength(255)
            .Property(Function(o) o.PIN).IsUnicode(False).HasMaxLength(50)


            .Property(Function(o) o.VOIPExtension).IsUnicode(False).HasMaxLength(10)

            ' No foreign-key property exists on the class. MapKey makes EF own an AddressId column
            ' in Companies, so the link is changed only by assigning the Address navigation.
            ' Branches and suppliers use the same pattern.
            .HasOptional(Function(O) O.Address).WithMany.Map(
                Sub(o) o.MapKey("AddressId")
            ).WillCascadeOnDelete(False)

            ' The inverse Companies collection on the region is filled from
            ' AdministrativeRegionId.
            .HasOptional(Function(O) O.AdministrativeRegion) _
                .WithMany(Function(O) O.Companies).HasForeignKey(Function(O) O.AdministrativeRegionId) _
                .WillCascadeOnDelete(False)

        End With
        'company type
        With ModelBuilder.Entity(Of SysCompanyBranchType)()
            ' Lookup of branch types, linked to branches through the BranchBranchTypes join table.
            .ToTable("BranchTypes", "sysdata")
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
        End With
        'company branches
        With ModelBuilder.Entity(Of SysCompanyBranch)()
            ' Branch Id is assigned by the application, like the company Id.
            .ToTable("Branches", "sysdata")

            'PK
            .HasKey(Function(o) o.Id).Property(Function(o) o.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)

            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
            ' CompanyId is required and not cascaded, so a company that still has branches cannot
            ' be deleted.
            .HasRequired(Function(O) O.Company).WithMany.HasForeignKey(Function(O) O.CompanyId).WillCascadeOnDelete(False)
            .HasOptional(Function(O) O.Manager).WithMany.HasForeignKey(Function(O) O.ManagerId).WillCascadeOnDelete(False)
            'Address
            .HasOptional(Function(o) o.Address).WithMany.Map(
                    Sub(o) o.MapKey("AddressId")
                ).WillCascadeOnDelete(False)


            'Many-Many
            .HasMany(Function(o) o.Types).WithMany.Map(
                Sub(o)
                    ' WithMany has no argument, so branch types have no navigation back to
                    ' branches. The join rows are reached only from SysCompanyBranch.Types.
                    o.ToTable("BranchBranchTypes", "sysdata")
                    o.MapLeftKey("BranchId")
                    o.MapRightKey("TypeId")
                End Sub
            )

            ' Deleting a branch also deletes its BranchOtherProperties rows.
            .HasMany(Function(o) o.OtherProperties).WithRequired().HasForeignKey(Function(o) o.BranchId).WillCascadeOnDelete(True)

        End With

        'Company Branch Contact
        With ModelBuilder.Entity(Of SysCompanyBranchContact)()

            ' The composite key {BranchId, PersonId} means a person is listed at most once per
            ' branch.
            .ToTable("BranchContacts", "sysdata")

            'CK
            .HasKey(Function(O) New With {O.BranchId, O.PersonId})

            ' Branch deletes do not cascade, but person deletes do. Deleting a person removes
            ' their contact rows, while deleting a branch that still has contacts fails.
            .HasRequired(Function(O) O.Branch).WithMany(Function(O) O.Contacts).HasForeignKey(Function(O) O.BranchId).WillCascadeOnDelete(False)
            .HasRequired(Function(O) O.Person).WithMany.HasForeignKey(Function(O) O.PersonId).WillCascadeOnDelete(True)

        End With

        'Role
        With ModelBuilder.Entity(Of SysRole)()
            ' One Roles table holds the whole SysRole hierarchy. The varchar(50) RoleType column
            ' decides the class: "Membership" loads SysMembershipRole and "AccessLevel" loads
            ' SysAccessLevelRole.
            .ToTable("Roles", "sysdata")

            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(250)
            .Property(Function(o) o.Description).IsUnicode(False).HasMaxLength(1024)
            .Property(Function(o) o.Description).IsUnicode(False).HasMaxLength(1024)

            ' Every role entry needs a role. The foreign-key column RoleId is named in the
            ' SysRoleEntry block.
            .HasMany(Function(o) o.RoleEntries).WithRequired(Function(o) o.Role)

            'Membership 
            .Map(Of SysMembershipRole)(
                Sub(o) o.Requires("RoleType").HasValue("Membership").IsRequired().IsUnicode(False).HasMaxLength(50))


            'User Access level Roles (Role Types)
            .Map(Of SysAccessLevelRole)(
                Sub(o) o.Requires("RoleType").HasValue("AccessLevel").IsRequired().IsUnicode(False).HasMaxLength(50)
            )
        End With


        ' The empty block only registers SysMembershipRole. Its table and discriminator come from
        ' the Roles mapping above.
        With ModelBuilder.Entity(Of SysMembershipRole)()
        End With

        With ModelBuilder.Entity(Of SysAccessLevelRole)()
            ' AccessLevels lives in the shared Roles table. Only access-level rows carry it, so
            ' membership rows leave it empty.
            .Property(Function(o) o.AccessLevels).IsUnicode(False).HasMaxLength(20)

        End With

        'Entry
        With ModelBuilder.Entity(Of SysRoleEntry)()
            ' Role entries share one table, with EntryType as the discriminator.
            .ToTable("RoleEntries", "sysdata")
            .HasRequired(Function(o) o.Role).WithMany.HasForeignKey(Function(o) o.RoleId)


            ' A row with EntryType "File" loads as SysRoleFileEntry, and "Folder" loads as
            ' SysRoleFolderEntry. The discriminator column is a required varchar(50).
            .Map(Of SysRoleFileEntry)(Sub(o) o.Requires("EntryType").HasValue("File").IsRequired().IsUnicode(False).HasMaxLength(50))

            .Map(Of SysRoleFolderEntry)(Sub(o) o.Requires("EntryType").HasValue("Folder").IsRequired().IsUnicode(False).HasMaxLength(50))

            ' Path is required for both entry kinds and capped at 800 characters.
            .Property(Function(o) o.Path).IsUnicode(False).IsRequired.HasMaxLength(800)
        End With

        'HomePageGroup
        With ModelBuilder.Entity(Of SysHomePageGroup)()
            ' Groups of home pages, referenced optionally by companies through HomePageGroupId.
            .ToTable("HomePageGroups", "sysdata")

            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(250)

            'One-to-many

            .HasMany(Function(o) o.HomePages).WithRequired().HasForeignKey(Function(o) o.HomePageGroupID)
        End With

        'HomePage
        With ModelBuilder.Entity(Of SysHomePage)()
            .ToTable("HomePages", "sysdata")
            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(250)
            ' Url is optional and limited to 500 non-Unicode characters.
            .Property(Function(o) o.Url).IsUnicode(False).HasMaxLength(500)
        End With

        'UserGroup 
        With ModelBuilder.Entity(Of SysUserGroup)()
            ' Users join groups through UsersUserGroups, and groups join roles through the table
            ' below.
            .ToTable("UserGroups", "sysdata")
            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(250)

            'Many-Many
            .HasMany(Function(o) o.Roles).WithMany(Function(o) o.MemberGroups).Map(
                Sub(o)
                    ' Each row pairs a group with a role. The right key uses the same
                    ' MembershipRoleId column name as UsersRoles.
                    o.ToTable("UserGroupsRoles", "sysdata")
                    o.MapLeftKey("UserGroupId")
                    o.MapRightKey("MembershipRoleId")
                End Sub
            )
        End With

        'UserActivity
        With ModelBuilder.Entity(Of SysUserActivity)()
            ' The key is set explicitly, and the next lines force its column type to bigint.
            .HasKey(Function(o) o.Id)
            .ToTable("UserActivities", "sysdata")

            .Property(Function(o) o.Id).HasColumnType("bigint")

            ' Comments keeps the default Unicode setting, so it becomes nvarchar(1024).
            .Property(Function(o) o.Comments).HasMaxLength(1024)

            'One-to-Many
            .HasRequired(Function(O) O.User).WithMany.HasForeignKey(Function(O) O.UserId).WillCascadeOnDelete(True)
            ' The cascade on the line above deletes a user's activity rows with the user. An
            ' activity type that is still in use cannot be deleted.
            .HasRequired(Function(o) o.ActivityType).WithMany.HasForeignKey(Function(o) o.TypeId).WillCascadeOnDelete(False)
        End With

        'UserActivityType
        With ModelBuilder.Entity(Of SysUserActivityType)()
            ' Lookup of activity types referenced by SysUserActivity.TypeId.
            .HasKey(Function(o) o.Id)
            .ToTable("UserActivityTypes", "sysdata")

            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
        End With

        'Person
        With ModelBuilder.Entity(Of SysPerson)()

            ' Person Id is assigned by the application. A person who has a user account shares
            ' this Id with the row in Users.
            .ToTable("Persons", "sysdata")

            'PK
            .HasKey(Function(o) o.Id).Property(Function(o) o.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)

            ' None of these four links calls WillCascadeOnDelete, so delete behaviour comes from
            ' EF's conventions rather than this method.
            .HasRequired(Function(o) o.Company).WithMany.HasForeignKey(Function(o) o.CompanyId)
            .HasOptional(Function(O) O.CompanyBranch).WithMany.HasForeignKey(Function(O) O.CompanyBranchId)
            .HasOptional(Function(o) o.Country).WithMany.HasForeignKey(Function(o) o.CountryCode)
            .HasOptional(Function(o) o.Manager).WithMany.HasForeignKey(Function(o) o.ManagerId)

            'Many-Many
            .HasMany(Function(o) o.Tags).WithMany(Function(o) o.Persons).Map(
                Sub(o)
                    ' Each row links one person to one tag. Tags reach their persons through the
                    ' inverse Persons collection.
                    o.ToTable("PersonsTags", "sysdata")
                    o.MapLeftKey("PersonId")
                    o.MapRightKey("TagId")
                End Sub
            )

            'Other Props
            .Property(Function(o) o.FirstName).IsUnicode(False).IsRequired.HasMaxLength(100)
            ' FirstName and LastName are required and MiddleName is optional, each varchar(100).
            .Property(Function(o) o.MiddleName).IsUnicode(False).HasMaxLength(100)
            .Property(Function(o) o.LastName).IsUnicode(False).IsRequired.HasMaxLength(100)
            ' Address is plain varchar(1024) text. It has no relationship to the Addresses table.
            .Property(Function(o) o.Address).IsUnicode(False).HasMaxLength(1024)
            .Property(Function(o) o.Fax).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Phone).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Phone2).IsUnicode(False).HasMaxLength(50)
            ' City is free text, not a link to the Cities table.
            .Property(Function(o) o.City).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Department).IsUnicode(False).HasMaxLength(255)
            .Property(Function(o) o.DisplayName).IsUnicode(False).HasMaxLength(255)
            .Property(Function(o) o.Email).IsUnicode(False).HasMaxLength(255)
            .Property(Function(o) o.Email2).IsUnicode(False).HasMaxLength(255)
            .Property(Function(o) o.GradeCode).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.HomePhone).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Title).IsUnicode(False).HasMaxLength(255)
            .Property(Function(o) o.JobFamily).IsUnicode(False).HasMaxLength(512)
            .Property(Function(o) o.MobilePhone).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.ModifiedBy).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.TelExt).IsUnicode(False).HasMaxLength(10)
            ' TelExtForwardingID is the only string in this block without IsUnicode(False), so it
            ' becomes nvarchar(200).
            .Property(Function(o) o.TelExtForwardingID).HasMaxLength(200)
            .Property(Function(o) o.TelPrivateExt).IsUnicode(False).HasMaxLength(10)
            .Property(Function(o) o.CreatedBy).IsUnicode(False).HasMaxLength(50)
        End With

        'PersonTag
        With ModelBuilder.Entity(Of SysPersonTag)()

            ' Tags are keyed by Id, and the link to persons is stored in PersonsTags.
            .HasKey(Function(o) o.Id)
            .ToTable("PersonTags", "sysdata")

            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)

            ' A tag may carry an optional rule from the TagRule table. A null TagRuleId means the
            ' tag has no rule.
            .HasOptional(Function(o) o.TagRule).WithMany.HasForeignKey(Function(o) o.TagRuleId)
        End With

        'team
        With ModelBuilder.Entity(Of SysCompanyTeam)()
            ' One Teams table holds both primary teams and sub teams. Team Id is assigned by the
            ' application.
            .ToTable("Teams", "sysdata")

            'PK
            .HasKey(Function(o) o.Id).Property(Function(o) o.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)

            .Property(Function(o) o.Code).IsUnicode(False).HasMaxLength(20)

            ' The integer Type column decides the class: 0 loads SysCompanyPrimaryTeam and 1 loads
            ' SysCompanySubTeam.
            .Map(Of SysCompanyPrimaryTeam)(
                Sub(o) o.Requires("Type").HasValue(Of Integer)(0))

            .Map(Of SysCompanySubTeam)(
                Sub(o) o.Requires("Type").HasValue(Of Integer)(1))

            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)

            .HasOptional(Function(O) O.Manager).WithMany.HasForeignKey(Function(O) O.ManagerId).WillCascadeOnDelete(False)

            .Property(Function(O) O.Email).IsUnicode(False).HasMaxLength(100)
            ' BudgetCategory is a single non-Unicode character. Deleting a team also deletes its
            ' TeamOtherProperties rows.
            .Property(Function(O) O.BudgetCategory).IsUnicode(False).HasMaxLength(1)

            'Generic Props
            .HasMany(Function(o) o.OtherProperties).WithRequired().HasForeignKey(Function(o) o.TeamId).WillCascadeOnDelete(True)

        End With


        'Company Contact
        With ModelBuilder.Entity(Of SysCompanyContact)()

            ' The composite key {CompanyId, PersonId} lists a person at most once per company.
            .ToTable("CompanyContacts", "sysdata")

            'CK
            .HasKey(Function(O) New With {O.CompanyId, O.PersonId})

            ' Same delete pattern as branch contacts: person deletes cascade, and company deletes
            ' are blocked while contacts remain.
            .HasRequired(Function(O) O.Company).WithMany(Function(O) O.Contacts).HasForeignKey(Function(O) O.CompanyId).WillCascadeOnDelete(False)
            .HasRequired(Function(O) O.Person).WithMany.HasForeignKey(Function(O) O.PersonId).WillCascadeOnDelete(True)

        End With


        'Company Team Contact
        With ModelBuilder.Entity(Of SysCompanyTeamContact)()

            ' The composite key {TeamId, PersonId} lists a person at most once per team.
            .ToTable("TeamContacts", "sysdata")

            'CK
            .HasKey(Function(O) New With {O.TeamId, O.PersonId})

            ' Person deletes cascade here, while a team that still has contacts cannot be deleted.
            .HasRequired(Function(O) O.Team).WithMany(Function(O) O.Contacts).HasForeignKey(Function(O) O.TeamId).WillCascadeOnDelete(False)
            .HasRequired(Function(O) O.Person).WithMany.HasForeignKey(Function(O) O.PersonId).WillCascadeOnDelete(True)

        End With

        'team mapping
        With ModelBuilder.Entity(Of SysCompanyPrimaryTeam)()
            ' Only primary teams carry CompanyId and appear in Company.Teams. In the shared Teams
            ' table the column stays empty for sub-team rows.
            .HasRequired(Function(O) O.Company).WithMany(Function(O) O.Teams).HasForeignKey(Function(O) O.CompanyId)
        End With
        'subTeam mapping
        With ModelBuilder.Entity(Of SysCompanySubTeam)()
            ' ParentTeamId is likewise filled only for Type 1 rows and links a sub team to its
            ' parent team.
            .HasRequired(Function(O) O.ParentTeam).WithMany.HasForeignKey(Function(O) O.ParentTeamId)
        End With


        'AdministrativeRegion
        With ModelBuilder.Entity(Of SysAdministrativeRegion)()
            ' Regions are referenced optionally by countries and companies.
            .ToTable("AdministrativeRegions", "sysdata")

            ' Every region needs a manager, and a person who manages a region cannot be deleted
            ' because cascade is off.
            .HasRequired(Function(o) o.Manager).WithMany.HasForeignKey(Function(o) o.ManagerId).WillCascadeOnDelete(False)

            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
        End With

        'Currency
        With ModelBuilder.Entity(Of SysCurrency)()
            ' Currencies are keyed by Code, a varchar(3). Countries and rates reference it through
            ' CurrencyCode.
            .ToTable("Currencies", "sysdata")

            .HasKey(Function(o) o.Code)

            'Other Props
            .Property(Function(o) o.Code).IsUnicode(False).HasMaxLength(3)
            ' Delete behaviour for this relationship is set in the SysCurrencyRate block.
            .HasMany(Function(o) o.CurrencyRates).WithRequired(Function(o) o.Currency).HasForeignKey(Function(o) o.CurrencyCode)
            .Property(Function(o) o.Alias).IsUnicode(False).HasMaxLength(3)
            .Property(Function(o) o.Name).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Symbol).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.Units).IsUnicode(False).HasMaxLength(10)
            ' ISONumber is three fixed characters and required, like the country's ISONumber.
            .Property(Function(o) o.ISONumber).IsUnicode(False).HasMaxLength(3).IsFixedLength.IsRequired
        End With

        'CurrencyRate
        With ModelBuilder.Entity(Of SysCurrencyRate)()
            ' The date column type drops any time of day, so two rates on the same day cannot be
            ' told apart by RateDate alone.
            .Property(Function(o) o.RateDate).HasColumnType("date")
            .ToTable("CurrencyRates", "sysdata")


            ' A null CompanyId leaves the rate without a company.
            .HasOptional(Function(o) o.Company).WithMany.HasForeignKey(Function(o) o.CompanyId)
            ' Deleting a currency also deletes all of its rates.
            .HasRequired(Function(o) o.Currency).WithMany.HasForeignKey(Function(o) o.CurrencyCode).WillCascadeOnDelete(True)
            ' decimal(19,8) keeps 11 digits before the point and 8 after it.
            .Property(Function(o) o.XRate).HasPrecision(19, 8)
        End With

        'GeoZone
        With ModelBuilder.Entity(Of SysGeoZone)()
            ' Zones are keyed by a varchar(3) Code.
            .ToTable("GeoZones", "sysdata")

            .HasKey(Function(o) o.Code)
            .Property(Function(o) o.Code).IsUnicode(False).HasMaxLength(3)
            ' Every country needs a GeoZoneCode. With no cascade, a zone that still has countries
            ' cannot be deleted.
            .HasMany(Function(o) o.Countries).WithRequired(Function(o) o.GeoZone).HasForeignKey(Function(o) o.GeoZoneCode).WillCascadeOnDelete(False)
            .Property(Function(o) o.Description).IsUnicode(False).IsRequired.HasMaxLength(50)
        End With

        'CountryGroup
        With ModelBuilder.Entity(Of SysCountryGroup)()
            ' Named groups of countries. Membership is stored in CountryGroupMembers.
            .ToTable("CountryGroups", "sysdata")

            'Many-Many
            .HasMany(Function(o) o.Countries).WithMany(Function(o) o.CountryGroups).Map(
                Sub(o)
                    ' Each member row pairs a group Id with a country Code.
                    o.ToTable("CountryGroupMembers", "sysdata")
                    o.MapLeftKey("CountryGroupId")
                    o.MapRightKey("CountryCode")
                End Sub
            )

            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(150)
        End With

        'CompanyKeyPerson
        With ModelBuilder.Entity(Of SysCompanyKeyPerson)()
            ' The key {CompanyId, PersonTypeCode, PersonId} lets one person hold several types in
            ' the same company, but each type only once.
            .ToTable("CompanyKeyPersons", "sysdata")

            'PK
            .HasKey(Function(o) New With {o.CompanyId, o.PersonTypeCode, o.PersonId})


            'One-to-Many
            .HasRequired(Function(O) O.Company).WithMany.HasForeignKey(Function(O) O.CompanyId).WillCascadeOnDelete(False)
            ' None of the three links cascades, so a company, person or type still listed here
            ' cannot be deleted.
            .HasRequired(Function(O) O.Person).WithMany.HasForeignKey(Function(O) O.PersonId).WillCascadeOnDelete(False)

            ' The type is looked up by Code in CompanyKeyPersonTypes.
            .HasRequired(Function(O) O.PersonType).WithMany.HasForeignKey(Function(O) O.PersonTypeCode).WillCascadeOnDelete(False)

            'Other Props
            .Property(Function(o) o.PersonTypeCode).IsUnicode(False).HasMaxLength(100).HasColumnName("PersonType")
        End With

        'State
        With ModelBuilder.Entity(Of SysCountryState)()
            ' The key {CountryCode, Name} keeps state names unique within a country, while the
            ' same name may repeat across countries.
            .ToTable("States", "sysdata")


            .HasKey(Function(o) New With {o.CountryCode, o.Name})
            'Other Props
            .Property(Function(o) o.Code).IsUnicode(False).HasMaxLength(2).IsFixedLength
            ' Name is part of the key, so although only its width is set here it can never be
            ' empty.
            .Property(Function(o) o.Name).IsUnicode(False).HasMaxLength(100)
            ' Deleting a country deletes its states.
            .HasRequired(Function(o) o.Country).WithMany(Function(o) o.States).HasForeignKey(Function(o) o.CountryCode).WillCascadeOnDelete(True)

        End With

        'City
        With ModelBuilder.Entity(Of SysCity)()
            ' Cities depend on a country and optionally on a state of that same country.
            .ToTable("Cities", "sysdata")

            .HasRequired(Function(o) o.Country).WithMany.HasForeignKey(Function(o) o.CountryCode).WillCascadeOnDelete(True)
            ' Cascade stays off here because a country delete already reaches cities directly
            ' through CountryCode. Cascading through states as well would give two cascade paths
            ' into Cities, which SQL Server rejects.
            .HasOptional(Function(o) o.State).WithMany(Function(o) o.Cities) _
            .HasForeignKey(Function(o) New With {o.CountryCode, o.StateName}).WillCascadeOnDelete(False)

            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(100)
            ' Deleting a city also deletes its CityOtherProperties rows.
            .HasMany(Function(o) o.OtherProperties).WithRequired().HasForeignKey(Function(o) o.CityId).WillCascadeOnDelete(True)
        End With

        'ServiceLevel
        With ModelBuilder.Entity(Of SysServiceLevel)()
            ' Lookup of service levels. Only Name is constrained here.
            .ToTable("ServiceLevels", "sysdata")

            'Other Props
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(255)
        End With

        'ServiceOffering
        With ModelBuilder.Entity(Of SysServiceOffering)()
            ' Each offering belongs to one company and one country and may have a default city.
            ' None of these links cascades.
            .ToTable("ServiceOfferings", "sysdata")


            '---- Mutli Value Comma Separated Values as PipeLine

            .HasRequired(Function(O) O.Company).WithMany.HasForeignKey(Function(O) O.CompanyId).WillCascadeOnDelete(False)
            .HasOptional(Function(O) O.DefaultCity).WithMany.HasForeignKey(Function(O) O.DefaultCityId).WillCascadeOnDelete(False)
            .HasRequired(Function(O) O.Country).WithMany.HasForeignKey(Function(O) O.CountryCode).WillCascadeOnDelete(False)

            ' ProductGroups is required and holds several values in one string, as the comment
            ' above notes. The 12-character limit therefore covers all values and separators
            ' together.
            .Property(Function(o) o.ProductGroups).IsUnicode(False).IsRequired.HasMaxLength(12)

            .Property(Function(o) o.ProductTypes).IsUnicode(False).HasMaxLength(120)

            ' ServiceMode is required and limited to 25 characters.
            .Property(Function(o) o.ServiceMode).IsUnicode(False).IsRequired.HasMaxLength(25)

            .Property(Function(O) O.Code).IsUnicode(False).HasMaxLength(3)
            .Property(Function(o) o.AvailableServices).IsUnicode(False).HasMaxLength(50)
            ' CutOffDayOfWeek and CutOffTime are stored as text, not as date or time types.
            .Property(Function(o) o.CutOffDayOfWeek).IsUnicode(False).HasMaxLength(15)
            .Property(Function(O) O.CutOffTime).IsUnicode(False).HasMaxLength(50)
            .Property(Function(o) o.OriginCompanyCode).IsUnicode(False).HasMaxLength(5)
            .Property(Function(o) o.Description).IsUnicode(False).HasMaxLength(255)
        End With

        'Post Code
        With ModelBuilder.Entity(Of SysPostCode)()
            ' Post code ranges. They link to service offerings through PostCodeServiceOfferings.
            .ToTable("PostCodes", "sysdata")

            'Many to Many
            .HasMany(Function(O) O.ServiceOfferings).WithMany(Function(O) O.PostCodes).Map(
                Sub(O)
                    O.ToTable("PostCodeServiceOfferings", "sysdata")
                    O.MapLeftKey("PostCodeId")
                    O.MapRightKey("ServiceOfferingId")
                End Sub
                )

            ' No foreign-key property is named, so EF keeps its own column for the city. With no
            ' cascade, a city still used by post codes cannot be deleted.
            .HasRequired(Function(O) O.City).WithMany.WillCascadeOnDelete(False)
            ' Deleting a country deletes its post codes.
            .HasRequired(Function(O) O.Country).WithMany.HasForeignKey(Function(O) O.CountryCode).WillCascadeOnDelete(True)
            ' Prefix, from, to and suffix are each varchar(15), the same width as the country's
            ' postcode masks.
            .Property(Function(o) o.PostCodePrefix).IsUnicode(False).HasMaxLength(15)
            .Property(Function(o) o.PostCodeFrom).IsUnicode(False).HasMaxLength(15)
            .Property(Function(o) o.PostCodeTo).IsUnicode(False).HasMaxLength(15)
            .Property(Function(o) o.PostCodeSufix).IsUnicode(False).HasMaxLength(15)

            ' A suburb is optional, and a suburb still in use cannot be deleted.
            .HasOptional(Function(O) O.Suburb).WithMany.HasForeignKey(Function(O) O.SuburbId).WillCascadeOnDelete(False)
        End With

        'Supplier
        With ModelBuilder.Entity(Of SysCompanySupplier)()
            ' Supplier Id is assigned by the application. Deleting the owning company cascades to
            ' its suppliers.
            .ToTable("Suppliers", "sysdata")

            'PK
            .HasKey(Function(o) o.Id).Property(Function(o) o.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)

            'One-to-Many

            .HasRequired(Function(O) O.Company).WithMany(Function(O) O.Suppliers).WillCascadeOnDelete(True)

            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)

            ' The address column is created by EF as AddressId, the same way as for companies and
            ' branches.
            .HasOptional(Function(O) O.Address).WithMany.Map(
                    Sub(o) o.MapKey("AddressId")
                ).WillCascadeOnDelete(False)
            ' Deleting a supplier also deletes its SupplierOtherProperties rows.
            .HasMany(Function(o) o.OtherProperties).WithRequired().HasForeignKey(Function(o) o.SupplierId).WillCascadeOnDelete(True)
        End With

        'Supplier Contact
        With ModelBuilder.Entity(Of SysCompanySupplierContact)()

            ' The composite key {SupplierId, PersonId} lists a person at most once per supplier.
            .ToTable("SupplierContacts", "sysdata")

            'CK
            .HasKey(Function(O) New With {O.SupplierId, O.PersonId})

            ' Person deletes remove their contact rows, while a supplier that still has contacts
            ' cannot be deleted.
            .HasRequired(Function(O) O.Supplier).WithMany(Function(O) O.Contacts).HasForeignKey(Function(O) O.SupplierId).WillCascadeOnDelete(False)
            .HasRequired(Function(O) O.Person).WithMany.HasForeignKey(Function(O) O.PersonId).WillCascadeOnDelete(True)
        End With

        'CompanyType
        With ModelBuilder.Entity(Of SysCompanyType)()
            .ToTable("CompanyTypes", "sysdata")


            ' Id is a Byte assigned by the application, so company types are numbered 0 to 255.
            .Property(Of Byte)(Function(O) O.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            .Property(Function(O) O.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
        End With

        'Country Port
        With ModelBuilder.Entity(Of SysCountryPort)()
            ' Ports are keyed by a fixed three-character Code.
            .ToTable("Ports", "sysdata")

            .HasKey(Function(o) o.Code)

            .Property(Function(o) o.Code).IsUnicode(False).HasMaxLength(3).IsFixedLength

            ' Deleting a country also deletes its ports.
            .HasRequired(Function(o) o.Country).WithMany(Function(o) o.Ports).HasForeignKey(Function(o) o.CountryCode).WillCascadeOnDelete(True)


            ' The left key is the port's Code and the right key the company's Id. Each row says
            ' one company uses one port.
            .HasMany(Function(o) o.Companies).WithMany(Function(o) o.CountryPorts).Map(
                Sub(o)
                    o.ToTable("CompanyCountryPorts", "sysdata")
                    o.MapLeftKey("PortCode")
                    o.MapRightKey("CompanyId")
                End Sub
            )

            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
            ' Type is an optional single character.
            .Property(Function(o) o.Type).IsUnicode(False).IsOptional.HasMaxLength(1)
            .Property(Function(o) o.TimeZone).HasPrecision(3, 1).IsOptional
        End With

        'IPv4 Range
        With ModelBuilder.Entity(Of SysIpv4Range)()
            ' One Ipv4Ranges table holds four classes. The byte RangeType decides which: 0 other,
            ' 1 country, 2 company, 3 user network-access exception.
            .HasKey(Function(O) O.Id)
            .ToTable("Ipv4Ranges", "sysdata")

            ' Reference is an optional varchar(100) shared by every range type.
            .Property(Function(O) O.Reference).IsUnicode(False).HasMaxLength(100)

            'Other IPv4 Range
            .Map(Of SysOtherIpv4Range)(
                Sub(o) o.Requires("RangeType").HasValue(Of Byte)(0))

            'Country IPv4 Range
            .Map(Of SysCountryIpv4Range)(
                Sub(o) o.Requires("RangeType").HasValue(Of Byte)(1))

            'Company IPv4 Range
            .Map(Of SysCompanyIpv4Range)(
                Sub(o) o.Requires("RangeType").HasValue(Of Byte)(2))


            'User NetAccessLevel Exception
            .Map(Of SysUserNetworkAccessLevelException)(
                Sub(o) o.Requires("RangeType").HasValue(Of Byte)(3))

        End With


        ' The empty blocks only register the subtypes. Their rows live in Ipv4Ranges with the
        ' matching RangeType.
        With ModelBuilder.Entity(Of SysUserNetworkAccessLevelException)()
        End With

        With ModelBuilder.Entity(Of SysOtherIpv4Range)()

        End With

        'Country IPv4 Range
        With ModelBuilder.Entity(Of SysCountryIpv4Range)()

            ' Only country ranges carry CountryCode, as char(2).
            .Property(Function(o) o.CountryCode).IsUnicode(False).HasMaxLength(2).IsFixedLength
            ' Deleting a country deletes its IPv4 ranges.
            .HasRequired(Function(O) O.Country).WithMany.HasForeignKey(Function(O) O.CountryCode).WillCascadeOnDelete(True)
        End With

        'Company IPv4 Range
        With ModelBuilder.Entity(Of SysCompanyIpv4Range)()

            ' Company ranges block deletion of the company or branch they point to, because
            ' neither link cascades.
            .HasRequired(Function(o) o.Company).WithMany.HasForeignKey(Function(o) o.CompanyId).WillCascadeOnDelete(False)
            .HasOptional(Function(o) o.ComapnyBranch).WithMany.HasForeignKey(Function(o) o.CompanyBranchId).WillCascadeOnDelete(False)
        End With

        'Carrier
        With ModelBuilder.Entity(Of SysCarrier)()
            ' Carriers are keyed by a fixed two-character Code.
            .ToTable("Carriers", "sysdata")

            .HasKey(Function(o) o.Code)
            .Property(Function(o) o.Code).IsUnicode(False).HasMaxLength(2).IsFixedLength
            ' Deleting a carrier also deletes its flights.
            .HasMany(Function(o) o.Flights).WithRequired(Function(o) o.Carrier).HasForeignKey(Function(o) o.CarrierCode).WillCascadeOnDelete(True)

            ' Number is a required varchar(3), separate from the two-character key.
            .Property(Function(o) o.Number).IsUnicode(False).IsRequired.HasMaxLength(3)
            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(255)

            ' URL is Unicode, so it becomes nvarchar(100).
            .Property(Function(o) o.URL).IsUnicode(True).HasMaxLength(100)

            .Property(Of Boolean)(Function(o) o.LHRepInc).IsOptional()
            .Property(Of Boolean)(Function(o) o.E_AWB).IsOptional()

        End With

        'Carrier Flight
        With ModelBuilder.Entity(Of SysCarrierFlight)()
            ' Each flight references Ports twice, by origin and by destination.
            .ToTable("CarrierFlights", "sysdata")

            ' Cascade is off on both port links, because two cascade paths from Ports into
            ' CarrierFlights would be rejected by SQL Server.
            .HasRequired(Function(o) o.OriginPort).WithMany.HasForeignKey(Function(o) o.OriginPortCode).WillCascadeOnDelete(False)
            .HasRequired(Function(o) o.DestinationPort).WithMany.HasForeignKey(Function(o) o.DestinationPortCode).WillCascadeOnDelete(False)

            .Property(Function(o) o.DaysOfWeek).IsUnicode(False).IsRequired.HasMaxLength(100)
            ' ETD and ETA are required text of at most five characters, not time columns.
            .Property(Function(o) o.ETD).IsUnicode(False).IsRequired.HasMaxLength(5)
            .Property(Function(o) o.ETA).IsUnicode(False).IsRequired.HasMaxLength(5)
            ' ViaPortCode is plain text. No relationship to Ports is configured for it.
            .Property(Function(o) o.ViaPortCode).IsUnicode(False).HasMaxLength(3)
            .Property(Function(o) o.CarrierCutoff).IsUnicode(False).HasMaxLength(5)

        End With

        'Phone Numbering Plan
        With ModelBuilder.Entity(Of SysPhoneNumberingPlan)()
            .ToTable("PhoneNumberingPlans", "sysdata")

            ' CNS is the key and must be assigned by the application before insert.
            .HasKey(Function(o) o.CNS).Property(Function(o) o.CNS).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            .HasRequired(Function(o) o.Country).WithMany.HasForeignKey(Function(o) o.CountryCode)
            ' Type is exactly three fixed non-Unicode characters.
            .Property(Function(o) o.Type).IsUnicode(False).IsFixedLength.HasMaxLength(3)
            .Property(Function(o) o.Location).HasMaxLength(255)
            .Property(Function(o) o.Registrar).HasMaxLength(255)

            ' CreatedBy is required and limited to 50 characters.
            .Property(Function(o) o.CreatedBy) _
            .IsUnicode(False) _
            .HasMaxLength(50) _
            .IsRequired


            .Property(Function(o) o.NationalSignificantNumber) _
            .IsUnicode(False) _
            .HasMaxLength(20)

        End With

        'City Other Props
        With ModelBuilder.Entity(Of SysCityOtherProperty)()
            ' Name-value pairs attached to cities.
            .ToTable("CityOtherProperties", "sysdata")


            ' One value per {CityId, PropertyName}, so writing the same name twice for a city
            ' fails on save.
            .HasKey(Function(o) New With {o.CityId, o.PropertyName})

            .Property(Function(o) o.PropertyName).IsUnicode(False).HasMaxLength(128)
        End With


        'Country Other Props
        With ModelBuilder.Entity(Of SysCountryOtherProperty)()
            ' Name-value pairs attached to countries.
            .ToTable("CountryOtherProperties", "sysdata")


            ' One value per {CountryCode, PropertyName} pair.
            .HasKey(Function(o) New With {o.CountryCode, o.PropertyName})
        End With


        'Company Other Props
        With ModelBuilder.Entity(Of SysCompanyOtherProperty)()
            ' Name-value pairs attached to companies.
            .ToTable("CompanyOtherProperties", "sysdata")


            ' One value per {CompanyId, PropertyName} pair.
            .HasKey(Function(o) New With {o.CompanyId, o.PropertyName})
        End With

        'term and condition
        With ModelBuilder.Entity(Of SysTermandCondition)()
            ' Only the key and table name are set. Other columns follow EF conventions.
            .HasKey(Function(t) t.Id)
            .ToTable("TermsandConditions", "sysdata")


        End With

        'language
        With ModelBuilder.Entity(Of SysLanguage)()
            ' Languages are keyed by a two-character Code.
            .ToTable("Languages", "sysdata")


            ' The column type is set directly to char with length 2 and marked required.
            .HasKey(Function(o) o.Code).Property(Function(o) o.Code).HasColumnType("char").HasMaxLength(2).IsRequired

            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)

            .Property(Function(o) o.Orientation).IsUnicode(False).IsRequired.HasMaxLength(50)

            ' DisplayName is Unicode, unlike Name and Orientation.
            .Property(Function(o) o.DisplayName).IsUnicode.HasMaxLength(50)

        End With

        'tag rule
        With ModelBuilder.Entity(Of SysTagRule)()
            ' The table name is singular, TagRule, unlike most tables here.
            .HasKey(Function(o) o.Id)
            .ToTable("TagRule", "sysdata")


            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(50)

            ' With no cascade, a rule that still has conditions cannot be deleted until its
            ' conditions are removed.
            .HasMany(Function(o) o.TagRuleConditions).WithRequired(Function(o) o.TagRule).HasForeignKey(Function(o) o.TagRuleId).WillCascadeOnDelete(False)

        End With

        'tag rule condition
        With ModelBuilder.Entity(Of SysTagRuleCondition)()
            .HasKey(Function(o) o.Id)
            ' Conditions are keyed by Id and belong to one rule.
            .ToTable("TagRuleConditions", "sysdata")


            .Property(Function(o) o.Name).IsUnicode(False).IsRequired.HasMaxLength(100)

            ' Likewise, a condition that still has criteria cannot be deleted.
            .HasMany(Function(o) o.TagRuleConditionCriteria).WithRequired(Function(o) o.TagRuleCondition).HasForeignKey(Function(o) o.TagRuleConditionId).WillCascadeOnDelete(False)

        End With

        'tag rule criterion
        With ModelBuilder.Entity(Of SysTagRuleCriterion)()
            ' The key {TagRuleConditionId, PropertyName} allows at most one criterion per property
            ' within a condition.
            .HasKey(Function(o) New With {o.TagRuleConditionId, o.PropertyName})
            .ToTable("TagRuleCriteria", "sysdata")
            .Property(Function(o) o.PropertyName).IsUnicode(False).IsRequired.HasMaxLength(50)
            .Property(Function(o) o.PropertyValue).IsUnicode(False).IsRequired.HasMaxLength(1024)
            .Property(Function(o) o.Operator).IsUnicode(False).IsRequired.HasMaxLength(50)
        End With

        'Company Key Person Type
        With ModelBuilder.Entity(Of SysCompanyKeyPersonType)()
            ' Key person types are keyed by a required varchar(255) Code.
            .HasKey(Function(o) o.Code)
            .ToTable("CompanyKeyPersonTypes", "sysdata")

            .Property(Function(o) o.Code).IsUnicode(False).IsRequired.HasMaxLength(255)
            .Property(Function(o) o.Name).IsRequired.HasMaxLength(255)
        End With

        'currency fixed rates
        With ModelBuilder.Entity(Of SysCurrencyFixedRate)()
            ' At most one fixed rate per currency.
            .ToTable("CurrencyFixedRates", "sysdata")


            ' CurrencyCode is both the key and the link to the currency, a fixed three-character
            ' column.
            .HasKey(Function(o) o.CurrencyCode).Property(Function(o) o.CurrencyCode).IsUnicode(False).IsFixedLength.HasMaxLength(3)

            ' WithRequiredDependent makes this a shared-key one-to-one. A fixed rate cannot exist
            ' without its currency, and it is deleted with it.
            .HasRequired(Function(o) o.Currency).WithRequiredDependent.WillCascadeOnDelete(True)

            ' Same decimal(19,8) precision as the dated rates.
            .Property(Function(o) o.XRate).HasPrecision(19, 8)

        End With


        'Suburb
        With ModelBuilder.Entity(Of SysSuburb)()
            ' Suburbs belong to a city.
            .ToTable("Suburbs", "sysdata")


            ' Suburb Id is assigned by the application.
            .HasKey(Function(O) O.Id).Property(Function(O) O.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)

            ' Deleting a city deletes its suburbs.
            .HasRequired(Function(O) O.City).WithMany.HasForeignKey(Function(O) O.CityId).WillCascadeOnDelete(True)

            ' Name is required and Unicode, so it becomes nvarchar(255).
            .Property(Function(O) O.Name).IsRequired.HasMaxLength(255)
        End With

        'CompanyRelation
        With ModelBuilder.Entity(Of SysCompanyRelation)()
            ' Typed links between two companies.
            .ToTable("CompanyRelations", "sysdata")
            ' RelationTypeId is part of the key, so the same pair of companies can be linked once
            ' per relation type.
            .HasKey(Function(o) New With {o.CompanyId, o.RelatedCompanyId, o.RelationTypeId})
            ' Neither company link cascades, so a company that appears on either side cannot be
            ' deleted while the relation remains.
            .HasRequired(Function(O) O.Company).WithMany.HasForeignKey(Function(O) O.CompanyId).WillCascadeOnDelete(False)
            .HasRequired(Function(O) O.RelatedCompany).WithMany.HasForeignKey(Function(O) O.RelatedCompanyId).WillCascadeOnDelete(False)
            .HasRequired(Function(O) O.RelationType).WithMany.HasForeignKey(Function(O) O.RelationTypeId).WillCascadeOnDelete(False)

        End With

        'CompanyRelationType
        With ModelBuilder.Entity(Of SysCompanyRelationType)()
            .ToTable("CompanyRelationTypes", "sysdata")

            ' Relation type Id is assigned by the application.
            .Property(Of Integer)(Function(O) O.Id).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
            .Property(Function(O) O.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
        End With


        'Branch Other Props
        With ModelBuilder.Entity(Of SysBranchOtherProperty)()

            .ToTable("BranchOtherProperties", "sysdata")

            ' One value per {BranchId, PropertyName} pair.
            .HasKey(Function(o) New With {o.BranchId, o.PropertyName})
        End With

        'Team Other Props
        With ModelBuilder.Entity(Of SysTeamOtherProperty)()

            .ToTable("TeamOtherProperties", "sysdata")

            ' One value per {TeamId, PropertyName} pair.
            .HasKey(Function(o) New With {o.TeamId, o.PropertyName})
        End With

        'Supplier Other Props
        With ModelBuilder.Entity(Of SysSupplierOtherProperty)()

            .ToTable("SupplierOtherProperties", "sysdata")

            ' One value per {SupplierId, PropertyName} pair.
            .HasKey(Function(o) New With {o.SupplierId, o.PropertyName})
        End With

        'City Name Variations
        With ModelBuilder.Entity(Of SysCityNameVariation)()
            .ToTable("CityNameVariations", "sysdata")
            ' Name is Unicode and up to 400 characters, so spellings in any script fit.
            .Property(Function(O) O.Name).IsUnicode.IsRequired.HasMaxLength(400)
            ' Deleting a city deletes its name variations.
            .HasRequired(Function(O) O.City).WithMany.HasForeignKey(Function(O) O.CityId).WillCascadeOnDelete(True)
        End With

        'Profit Center
        With ModelBuilder.Entity(Of SysProfitCenter)()

            .ToTable("ProfitCenters", "sysdata")

            .HasKey(Function(o) o.Id)
            ' Code is required, but no length or Unicode setting is given for it here.
            .Property(Function(O) O.Code).IsRequired()
            .Property(Function(O) O.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
            .Property(Function(O) O.Description).IsUnicode(False).IsOptional.HasMaxLength(255)
        End With

        'Cost Center
        With ModelBuilder.Entity(Of SysCostCenter)()

            .ToTable("CostCenters", "sysdata")

            .HasKey(Function(o) o.Id)

            ' Code, Name, Description and Category are all non-Unicode, and only Code and Name are
            ' required.
            .Property(Function(O) O.Code).IsUnicode(False).IsRequired.HasMaxLength(20)
            .Property(Function(O) O.Name).IsUnicode(False).IsRequired.HasMaxLength(50)
            .Property(Function(O) O.Description).IsUnicode(False).IsOptional.HasMaxLength(255)
            .Property(Function(O) O.Category).IsUnicode(False).IsOptional.HasMaxLength(50)

            ' A cost center points at two companies, legal and business. Neither link cascades, so
            ' either company stays undeletable while the cost center exists.
            .HasRequired(Function(O) O.LegalCompany).WithMany.HasForeignKey(Function(O) O.LegalCompanyId).WillCascadeOnDelete(False)

            .HasRequired(Function(O) O.BusinessCompany).WithMany.HasForeignKey(Function(O) O.BusinessCompanyId).WillCascadeOnDelete(False)

            ' WillCascadeOnDelete with no argument turns cascade on, so deleting a profit center
            ' deletes its cost centers.
            .HasRequired(Function(O) O.ProfitCenter).WithMany.HasForeignKey(Function(O) O.ProfitCenterId).WillCascadeOnDelete


        End With


        'branch vendors
        With ModelBuilder.Entity(Of SysBranchesVendor)()
            .ToTable("BranchesVendor", "sysdata")
            .HasKey(Function(o) o.Id)

            ' This only makes BranchId NOT NULL. No relationship is configured for it in this
            ' block.
            .Property(Function(O) O.BranchId).IsRequired()
            ' VendorName is optional and limited to 50 characters.
            .Property(Function(O) O.VendorName).HasMaxLength(50)
        End With

    End Sub

End Class
