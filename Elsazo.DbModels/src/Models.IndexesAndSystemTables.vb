' Sets up the database parts of the system tables that the Models class needs. BuildSysDataIndexes
' runs raw T-SQL on a live context. It adds indexes and constraints to sysdata tables that already
' exist, and it reshapes the primary key of CityNameVariations. The other three routines only set
' up Entity Framework mappings on a DbModelBuilder, for the id generator, settings and audit trail
' tables. The statements have no existence checks, so a second run fails when SQL Server finds an
' index name already in use.
Imports System.IO
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.Core.Objects
Imports System.Data.Entity.ModelConfiguration.Conventions
Imports Elsazo.DbModels.SysData

Partial Public Class Models


	''' <summary>
	''' Build indexes that can not be built with conventions
	''' </summary>
	Public Shared Sub BuildSysDataIndexes(DbContext As DbContext)
		' Each UNIQUE index here uses IGNORE_DUP_KEY = OFF, so an insert with a duplicate key
		' raises an error instead of silently skipping the row.
		DbContext.Database.ExecuteSqlCommand("CREATE UNIQUE NONCLUSTERED INDEX IX_RoleEntries_Path_FunctionId ON sysdata.RoleEntries(Path, FunctionId) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		DbContext.Database.ExecuteSqlCommand("CREATE UNIQUE NONCLUSTERED INDEX IX_Users_AccountName ON sysdata.Users (AccountName) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		DbContext.Database.ExecuteSqlCommand("CREATE UNIQUE NONCLUSTERED INDEX IX_Companies_Code ON sysdata.Companies (Code) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		' TS is stored descending inside each UserId, so a user's newest activities come first in
		' the index.
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX IX_UserActivities_UserId_TS ON sysdata.UserActivities	(UserId,TS DESC	) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		' Ipv4From is the leading column, so the index helps only queries that filter on Ipv4From.
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX IX_Ipv4Ranges_Ipv4From_Ipv4To_RangeType ON sysdata.Ipv4Ranges	(Ipv4From,Ipv4To,RangeType) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX IX_PhoneNumberingPlans_CountryCode_Type ON sysdata.PhoneNumberingPlans (CountryCode,Type)  WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		' Allows one rate per currency, date and company; the same currency and date may repeat
		' for different companies.
		DbContext.Database.ExecuteSqlCommand("CREATE UNIQUE NONCLUSTERED INDEX IX_CurrencyRates_CurrencyCode_RateDate_CompanyId ON sysdata.CurrencyRates (CurrencyCode,RateDate,CompanyID)  WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX ix_Persons_EmploymentStatus ON [sysdata].[Persons] ( [EmploymentStatus] ) ")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX ix_Persons_Guid ON [sysdata].[Persons] ( [Guid] ) ")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX ix_Persons_Email ON [sysdata].[Persons] ( [Email] )")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX ix_Companies_AccessLevel ON [sysdata].[Companies] ( [AccessLevel] ) ")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX ix_Cities_Name ON [sysdata].[Cities] ( [Name] ) ")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX ix_ServiceOfferings_CountryCode_CodeDefaultCityId ON [sysdata].[ServiceOfferings] ( [CountryCode], [Code],[DefaultCityId] ) ")
		' The bracketed name follows Entity Framework's default primary key naming and must match
		' exactly, or the drop fails.
		DbContext.Database.ExecuteSqlCommand("ALTER TABLE sysdata.CityNameVariations  DROP CONSTRAINT [PK_sysdata.CityNameVariations]")
		' The key is re-added as NONCLUSTERED because a table can have only one clustered index,
		' and the clustered slot is needed for CityId below.
		DbContext.Database.ExecuteSqlCommand("ALTER TABLE sysdata.CityNameVariations ADD CONSTRAINT [PK_sysdata.CityNameVariations] PRIMARY KEY NONCLUSTERED    (  Id  ) WITH( PAD_INDEX = OFF, FILLFACTOR = 90, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] ")
		DbContext.Database.ExecuteSqlCommand("CREATE NONCLUSTERED INDEX [IX_CityNameVariations_Name_Type] ON [sysdata].[CityNameVariations](	[Name] ASC,	[Type] ASC)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
		' This must run after the primary key becomes nonclustered; in any other order the create
		' fails while the clustered primary key still exists.
		DbContext.Database.ExecuteSqlCommand("CREATE CLUSTERED INDEX [IX_CityNameVariations_CityId] ON [sysdata].[CityNameVariations] ( 	[CityId] ASC )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, SORT_IN_TEMPDB = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON, FILLFACTOR = 90) ON [PRIMARY]")
		DbContext.Database.ExecuteSqlCommand("CREATE UNIQUE NONCLUSTERED INDEX IX_CostCenters_Code ON sysdata.CostCenters (Code) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")
		DbContext.Database.ExecuteSqlCommand("CREATE UNIQUE NONCLUSTERED INDEX IX_ProfitCenters_Code ON sysdata.ProfitCenters (Code) WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]")

	End Sub

	' dbo.System_TableIDs UniqueID generator 
	Public Shared Sub BuildIdGeneratorModel(ModelBuilder As DbModelBuilder)

		' IdGenerator
		With ModelBuilder.Entity(Of SystemTableId)
			' No schema is given, so the table lands in the model's default schema.
			.ToTable("System_TableIDs")
			.HasKey(Function(o) o.Name)
			' Name is the key but is stored in the column TableName as non-Unicode text of up to
			' 255 characters.
			.Property(Function(o) o.Name).IsRequired().HasColumnName("TableName").HasMaxLength(255).IsUnicode(False)
			' As a concurrency token, the original CurrentID goes into the UPDATE's WHERE clause.
			' If another writer has changed the row, no rows match and Entity Framework raises a
			' concurrency exception instead of overwriting the value.
			.Property(Function(o) o.CurrentID).IsRequired().HasColumnType("bigint").IsConcurrencyToken()
		End With

	End Sub

	' dbo.System_Settings
	Public Shared Sub BuildDbSettingsModel(ModelBuilder As DbModelBuilder)


		ModelBuilder.Entity(Of DbSetting).ToTable("System_Settings")
		With ModelBuilder.Entity(Of DbSetting)
			' The order of the anonymous-type members sets the key column order: SettingType, then
			' SettingKey, then SettingID.
			.HasKey(Function(t) New With {t.SettingType, t.SettingKey, t.SettingID})
		End With

		With ModelBuilder.Entity(Of DbSetting)
			.Property(Function(t) t.SettingKey).HasMaxLength(50).IsUnicode(False)
			' SettingID is not generated by the database, so the caller must supply its value on
			' insert.
			.Property(Function(t) t.SettingID).HasDatabaseGeneratedOption(DatabaseGeneratedOption.None)
			.Property(Function(t) t.Name).HasMaxLength(255)
			.Property(Function(t) t.Description).HasMaxLength(1024)
			.Property(Function(t) t.Value).HasMaxLength(2048)
		End With

	End Sub

    ' sysdata.AuditTrail
    Public Shared Sub BuildAuditTrailModel(ModelBuilder As DbModelBuilder)

        Dim entity = ModelBuilder.Entity(Of AuditTrail)
        ' This table sets the sysdata schema explicitly, unlike the two tables above.
        entity.ToTable("AuditTrail", "sysdata")
        With entity.HasKey(Function(o) o.ID)
            With .Property(Function(o) o.ID)
                ' ID is the key and is stored as bigint.
                .HasColumnType("bigint")
            End With
        End With

    End Sub
	
End Class
