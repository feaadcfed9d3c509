' Applies one-time schema and seed-data changes to the CtS database by running fixed SQL text
' through the DB wrapper of the connection it uses. ShieldDBChanges,
' ShipperReceiverEmailNotificationsDBChanges and CompanyProductTypesDBChanges work on a DBMain
' handed in by the caller. ServicesDBChanges opens and disposes its own DBLocal instead. The
' methods are Private Shared, so only code elsewhere in DBSettingsService can call them. None of
' them checks whether its change is already in place, so each one assumes the database is still in
' the state before that change.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Commands
Imports Elsazo.ClientApps.ClicktoShip.DBs.Models
Imports Elsazo.ClientApps.Lib.Framework.DBUtils
Imports System.Runtime.CompilerServices

Namespace Services

    ''' <summary>
    ''' Manages CtS Sys DB version and performs actions need it to upgrade DB during setup and start time
    ''' </summary>
    Partial Public Class DBSettingsService

        ''' <summary>
        ''' Adds shield settings to System_Settings and per-account shield service lists to
        ''' Accounts, creates and seeds CurrenciesRates, and switches on validators for three import
        ''' fields. The steps run strictly in order on the caller's DBMain. A second run would fail
        ''' at the first ALTER TABLE ADD because the column would already exist.
        ''' </summary>
        Private Shared Sub ShieldDBChanges(ByVal DBMain As DBMain)

            '>================================================================================================================<
            'System_Settings Table
            '>================================================================================================================<

            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ShieldEnabled BIT NULL")
            ' Every new column is added as NULL first. With SQL Server, adding a NOT NULL column
            ' with no default to a table that already has rows is rejected, so the columns are
            ' made non-null only after they have been filled.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ShieldExpMaxValue REAL NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ShieldExpMinValue REAL NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ShieldDomMaxValue REAL NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ADD ShieldDomMinValue REAL NULL")
            ' This UPDATE has no WHERE clause, so every System_Settings row gets shield disabled
            ' and all four limits set to 0. This must run before the ALTER COLUMN statements that
            ' follow. On an empty table it changes nothing, and the later NOT NULL changes still
            ' succeed.
            DBMain.DB.ExecuteNonQuery("UPDATE System_Settings Set ShieldEnabled = 0, ShieldExpMaxValue = 0, ShieldExpMinValue = 0, ShieldDomMaxValue = 0, ShieldDomMinValue = 0")
            ' Tightening to NOT NULL works only because the UPDATE above left no NULLs. If it were
            ' moved before that UPDATE, or a row were inserted in between without these values,
            ' the change would be rejected. The double space after COLUMN in the next lines does
            ' not matter to SQL.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN ShieldEnabled BIT Not NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN  ShieldExpMaxValue REAL Not NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN  ShieldExpMinValue REAL Not NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN  ShieldDomMaxValue REAL Not NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE System_Settings ALTER COLUMN  ShieldDomMinValue REAL Not NULL")


            '>================================================================================================================<
            'Accounts Table
            '>================================================================================================================<

            DBMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD ExpShieldServices VARCHAR(100) NULL")
            ' The two service-list columns are VARCHAR(100), so any value written to them later is
            ' limited to 100 characters.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ADD DomShieldServices VARCHAR(100) NULL")
            ' Every existing account starts with an empty string in both columns rather than NULL.
            ' This lets the NOT NULL change below succeed, and any reader of these columns must
            ' treat an empty string as "no services".
            DBMain.DB.ExecuteNonQuery("UPDATE Accounts SET ExpShieldServices = '', DomShieldServices = ''")
            ' Same add, fill, then tighten order as System_Settings. Reordering these three steps
            ' would make the ALTER COLUMN fail on any Accounts table that already has rows.
            DBMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN ExpShieldServices VARCHAR(100) Not NULL")
            DBMain.DB.ExecuteNonQuery("ALTER TABLE Accounts ALTER COLUMN DomShieldServices VARCHAR(100) Not NULL")

            '>================================================================================================================<
            'Rates Table
            '>================================================================================================================<

            DBMain.DB.ExecuteNonQuery("CREATE TABLE CurrenciesRates (Code VARCHAR(3) Not NULL PRIMARY KEY, Rate REAL Not NULL, LastUpdated DateTime Not NULL)")
            ' CurrenciesRates is keyed by its three-letter Code, so each code may be inserted only
            ' once. Repeating a code, or running this block against a table that already holds it,
            ' breaks the primary key and the INSERT fails. Every row gets Rate 1, and LastUpdated
            ' is GETDATE(), the database server's current date and time when that statement runs.
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('AED',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('AFA',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ALL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('AMD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ANG',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('AOK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ARS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ATS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('AUD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('AWG',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('AZN',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BAD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BBD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BDT',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BEF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BGL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BHD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BIF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BMD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BND',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BOB',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BRE',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BTN',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BWP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('BZD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CAD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CHF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CID',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CLP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CNY',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('COP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CRC',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CUP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CVE',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CYP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('CZK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('DEM',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('DJF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('DKK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('DOP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('DZD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ECS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('EEK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('EGP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ERB',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ESP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ETB',1,GETDATE())")
            ' The rows are inserted one statement at a time in alphabetical order of code. The
            ' order has no effect on the result, since the table is keyed by Code and not by
            ' position.
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('EUR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('FIM',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('FJD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('FKP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('FRF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GBP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GEK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GHC',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GHS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GIP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GMD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GNS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GRD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GTQ',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GWP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('GYD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('HKD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('HNL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('HRK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('HTG',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('HUF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('IDR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('IEP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ILS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('INR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('IQD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('IRR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ISK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ITL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('JMD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('JOD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('JPY',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KES',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KGS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KHR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KMF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KPW',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KRW',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KSH',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KWD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('KZT',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LAK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LBP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LKR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LRD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LSL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LTL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LUF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LVL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('LYD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MAD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MDL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MGF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MKD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MLF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MMK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MNT',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MOP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MRO',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MTL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MUR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MVR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MWK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MXN',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MXP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MYR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('MZM',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NAD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NGN',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NIC',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NIS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NLG',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NOK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NPR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('NZD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('OMR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PAB',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PEN',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PGK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PHP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PKR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PLZ',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PTE',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('PYG',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('QAR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ROL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('RSD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('RUR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('RWF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SAR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SAT',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SBD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SCR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SDD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SDG',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SEK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SGD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SHP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SIT',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SKK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SLL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SOS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SPP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SRG',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SSP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('STD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SVC',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SYP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('SZL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('THB',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('TMM',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('TND',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('TOP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('TRL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('TTD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('TWD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('TZS',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('UAH',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('UAK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('UGX',1,GETDATE())")
            ' Every seeded code, this one included, gets the same Rate of 1. Nothing in this
            ' method sets a different rate, so the seeded rows differ only in Code and in the
            ' LastUpdated time taken per statement.
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('USD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('UYP',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('VEB',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('VND',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('VUV',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('XAF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('XCD',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('XOF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('XPF',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('YER',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('YTL',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('YUN',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ZAR',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ZMK',1,GETDATE())")
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ZRN',1,GETDATE())")
            ' GETDATE() is evaluated separately by each of the 183 INSERT statements, so
            ' LastUpdated can differ slightly between rows instead of sharing one timestamp.
            DBMain.DB.ExecuteNonQuery("INSERT INTO CurrenciesRates VALUES ('ZWD',1,GETDATE())")

            '>================================================================================================================<
            'ImportFieldDefinitions Table
            '>================================================================================================================<
            DBMain.DB.ExecuteCommand("UPDATE ImportFieldDefinitions SET PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ProductTypeValidator' WHERE FieldName = 'Product'")
            ' Each UPDATE matches by FieldName and changes every ImportFieldDefinitions row with
            ' that name. If none matches, it affects zero rows and raises no error.
            ' ValidatorClassName is stored only as text, and nothing here checks that a class with
            ' that name exists.
            DBMain.DB.ExecuteCommand("UPDATE ImportFieldDefinitions Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ServicesValidator' WHERE FieldName = 'Services'")
            DBMain.DB.ExecuteCommand("UPDATE ImportFieldDefinitions Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'CustomsCurrencyValidator' WHERE FieldName = 'Customs_Currency'")

            '>================================================================================================================<
            'TemplatesDetails Table
            '>================================================================================================================<

            DBMain.DB.ExecuteCommand("UPDATE TemplatesDetails Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ProductTypeValidator' WHERE FieldName = 'Product'")
            ' The same three FieldName-to-validator pairs are written to TemplatesDetails, so
            ' every template detail row for Product, Services or Customs_Currency carries the same
            ' validation settings as its ImportFieldDefinitions entry. If the pairs are changed in
            ' one block but not the other, the two tables will disagree.
            DBMain.DB.ExecuteCommand("UPDATE TemplatesDetails Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ServicesValidator' WHERE FieldName = 'Services'")
            DBMain.DB.ExecuteCommand("UPDATE TemplatesDetails Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'CustomsCurrencyValidator' WHERE FieldName = 'Customs_Currency'")
        End Sub

        ''' <summary>
        ''' Adds four boolean import fields for shipper and receiver notifications and switches on
        ''' validation for the shipper and receiver e-mail fields. All of it runs through the
        ''' caller's DBMain. The inserts give explicit Id values, so running this a second time
        ''' would try to reuse Ids 53 to 56.
        ''' </summary>
        Private Shared Sub ShipperReceiverEmailNotificationsDBChanges(ByVal DBMain As DBMain)

            ' The four inserts share the same pattern: ImportType 1, not Required, EditorType 11,
            ' Sequence 0, no Prefix, DataType 'BOOL', no related fields, validation before import
            ' switched on with its own validator class, and no special data mapper. Only the Id,
            ' FieldName, validator name and FieldCategoryID differ.
            DBMain.DB.ExecuteCommand("INSERT INTO ImportFieldDefinitions(Id, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (53, 1, 'Notify_Shipper_Shipping', 0, 11, 0, '', 'BOOL', '', 1, 'NotifyShipperShippingValidator', 0, '', 6)")
            ' This column list spells ID where the others spell Id. The statement works only if
            ' identifier names are matched without regard to case, as they are under SQL Server's
            ' common case-insensitive collations.
            DBMain.DB.ExecuteCommand("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (54, 1, 'Notify_Shipper_Delivery', 0, 11, 0, '', 'BOOL', '', 1, 'NotifyShipperDeliveryValidator', 0, '', 6)")
            ' The receiver fields use FieldCategoryID 4, while the shipper fields above use 6.
            ' Each pair is grouped under the same category as the other fields of its side.
            DBMain.DB.ExecuteCommand("INSERT INTO ImportFieldDefinitions(Id, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (55, 1, 'Notify_Receiver_Shipping', 0, 11, 0, '', 'BOOL', '', 1, 'NotifyReceiverShippingValidator', 0, '', 4)")
            ' Id 56 is the last one used here. Any later insert into ImportFieldDefinitions that
            ' gives its Id explicitly must pick a different value if Id is unique in that table.
            DBMain.DB.ExecuteCommand("INSERT INTO ImportFieldDefinitions (ID, ImportType, FieldName, Required, EditorType, Sequence, Prefix, DataType, RelatedFieldsIDs, PerformValidationLogicBeforeImporting, ValidatorClassName, HasSpecialDataMappingLogic, DataMapperClassName, FieldCategoryID) VALUES (56, 1, 'Notify_Receiver_Delivery', 0, 11, 0, '', 'BOOL', '', 1, 'NotifyReceiverDeliveryValidator', 0, '', 4)")

            ' Unlike the inserts above, these UPDATEs only change rows that already exist. If no
            ' row with FieldName 'Shpr_Email' or 'Rcpt_Email' is present, nothing is changed and
            ' no error is raised.
            DBMain.DB.ExecuteCommand("UPDATE ImportFieldDefinitions Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ShipperEmailAddressValidator' WHERE FieldName = 'Shpr_Email'")
            DBMain.DB.ExecuteCommand("UPDATE ImportFieldDefinitions Set PerformValidationLogicBeforeImporting = 1, ValidatorClassName = 'ReceiverEmailAddressValidator' WHERE FieldName = 'Rcpt_Email'")

        End Sub

        ''' <summary>
        ''' Unlike the other methods, this one takes no DBMain. It works on the database reached
        ''' through a new DBLocal, so it changes that connection's Services table and not the one
        ''' the caller passes to the other methods.
        ''' </summary>
        Private Shared Sub ServicesDBChanges()
            ' The Using block disposes the DBLocal when the block ends, whether the ALTER succeeds
            ' or throws, so no connection is left open by this method.
            Using DBLocal As New DBLocal(False)
                ' Changing Service to VARCHAR(10) NOT NULL is refused by the database if any
                ' existing row holds a NULL or a value longer than ten characters. In that case
                ' the column keeps its previous definition. The brackets quote the column name.
                DBLocal.DB.ExecuteCommand("ALTER TABLE Services ALTER COLUMN [Service] VARCHAR(10) Not NULL")
            End Using
        End Sub

        ''' <summary>
        ''' Creates an empty CompaniesProducts table through the caller's DBMain and seeds no rows.
        ''' A second run fails because the table would already exist.
        ''' </summary>
        Private Shared Sub CompanyProductTypesDBChanges(ByVal DBMain As DBMain)
            ' Id is a plain INT primary key with no IDENTITY, so every insert must supply a unique
            ' Id itself. The three code columns are CHAR(3) and fixed length, so shorter values
            ' are padded with trailing spaces when stored. Dutiable is a NOT NULL bit, so each row
            ' must state 0 or 1.
            DBMain.DB.ExecuteCommand("CREATE TABLE CompaniesProducts([Id] [Int] Not NULL PRIMARY KEY, [CompanyCode] [Char](3) Not NULL, [ProductGroup] [Char](3) Not NULL, [ProductTypeCode] [Char](3) Not NULL, [Dutiable] [bit] Not NULL)")
        End Sub

    End Class

End Namespace
