-- Region database (one file per region A to D): states, cities, post codes and service areas.
-- The server copy is loaded from the local RegionX.dat file table by table
-- (DBCreationService.PopulateRegionDB), so columns keep the same order in both.
-- Statements are separated by a dollar sign on its own line.
CREATE TABLE States (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Code varchar(10) NULL, Name nvarchar(100) NOT NULL, CountryCode char(2) NOT NULL)
$
CREATE TABLE Cities (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Name nvarchar(100) NOT NULL, CountryCode char(2) NOT NULL, StateID int NULL)
$
CREATE INDEX IX_CitiesCountryName ON Cities (CountryCode, Name)
$
CREATE TABLE ServiceArea (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, AreaName varchar(50) NOT NULL, AreaDescription nvarchar(255) NULL)
$
CREATE TABLE ServiceAreaDetails (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, ServiceAreaID int NOT NULL, Entity varchar(10) NOT NULL, OriginEntity varchar(10) NULL, ServiceLevel int NOT NULL, ProductGroup varchar(50) NOT NULL, ProductType varchar(255) NOT NULL, ServiceType varchar(10) NOT NULL, PODPostingDays int NULL, AvailableServices varchar(255) NULL, ServiceDescription nvarchar(255) NULL)
$
CREATE TABLE PostCodes (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, CountryCode char(2) NOT NULL, CityID int NOT NULL, ServiceAreaID int NOT NULL, PostCodePrefix varchar(10) NULL, PostCodeFrom varchar(10) NULL, PostCodeTo varchar(10) NULL, PostCodeSufix varchar(10) NULL, LocationCode varchar(10) NULL)
$
CREATE TABLE Entities (ID int NOT NULL PRIMARY KEY, CountryCode char(2) NOT NULL, EntityCode varchar(10) NOT NULL, AllowedIncomingServices varchar(255) NOT NULL, AllowedIncomingEXPAdditionalServices varchar(255) NULL, AllowedIncomingDOMAdditionalServices varchar(255) NULL)
$
CREATE TABLE EntitiesLocations (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, EntityCode varchar(10) NOT NULL, LocationCode varchar(10) NOT NULL)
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
