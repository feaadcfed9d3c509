-- Global database: countries and currencies. The server copy is loaded from the local Global.dat
-- file (DBCreationService.PopulateGlobalDB), so both tables keep the same column order here.
-- Statements are separated by a dollar sign on its own line.
CREATE TABLE Currencies (Currency_Code char(3) NOT NULL PRIMARY KEY, Currency_Name varchar(100) NOT NULL, Units varchar(50) NULL, Factor real NULL, Local_XRate real NULL, CSymbol nvarchar(10) NULL)
$
CREATE TABLE Countries (Country_Code char(2) NOT NULL PRIMARY KEY, Country_Name varchar(100) NOT NULL, Currency_Code char(3) NULL, Region_File char(1) NOT NULL, StateFieldRequired bit NOT NULL, PcMask varchar(50) NOT NULL, PcMask1 varchar(50) NULL, PcMask2 varchar(50) NULL, PcMask3 varchar(50) NULL, PcMask4 varchar(50) NULL, PcMask5 varchar(50) NULL, PcMask6 varchar(50) NULL, PcMask7 varchar(50) NULL)
$
-- SQL Server only: the server runs this procedure after loading data. SQLite has no stored
-- procedures; the local files are built without it.
CREATE PROCEDURE RebuildIndexes AS
BEGIN
    DECLARE @Sql nvarchar(4000)
    DECLARE TableCursor CURSOR FOR SELECT 'ALTER INDEX ALL ON ' + QUOTENAME(name) + ' REBUILD' FROM sys.tables
    OPEN TableCursor
    FETCH NEXT FROM TableCursor INTO @Sql
    WHILE @@FETCH_STATUS = 0
    BEGIN
        EXEC sp_executesql @Sql
        FETCH NEXT FROM TableCursor INTO @Sql
    END
    CLOSE TableCursor
    DEALLOCATE TableCursor
END
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('USD', 'US Dollar', 'Cents', 1, 1, 'USD')
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('EUR', 'Euro', 'Cents', 1, 1, 'EUR')
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('GBP', 'Pound Sterling', 'Pence', 1, 1, 'GBP')
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('JOD', 'Jordanian Dinar', 'Fils', 1, 1, 'JOD')
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('AED', 'UAE Dirham', 'Fils', 1, 1, 'AED')
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('SAR', 'Saudi Riyal', 'Halala', 1, 1, 'SAR')
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('INR', 'Indian Rupee', 'Paise', 1, 1, 'INR')
$
INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('TRY', 'Turkish Lira', 'Kurus', 1, 1, 'TRY')
$
-- Region_File names the region database (A to D) that holds the country's cities and post codes.
-- PcMask NONE: the country has no post codes.
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask) VALUES ('JO', 'Jordan', 'JOD', 'A', 0, 'NONE')
$
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask) VALUES ('AE', 'United Arab Emirates', 'AED', 'A', 0, 'NONE')
$
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask, PcMask1, PcMask2) VALUES ('GB', 'United Kingdom', 'GBP', 'B', 0, 'AANA NAA', 'AANA NAA', 'AN NAA')
$
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask, PcMask1) VALUES ('TR', 'Turkey', 'TRY', 'B', 0, 'NNNNN', 'NNNNN')
$
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask, PcMask1) VALUES ('IN', 'India', 'INR', 'C', 1, 'NNNNNN', 'NNNNNN')
$
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask, PcMask1) VALUES ('US', 'United States', 'USD', 'C', 1, 'NNNNN', 'NNNNN')
$
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask, PcMask1) VALUES ('SA', 'Saudi Arabia', 'SAR', 'D', 0, 'NNNNN', 'NNNNN')
