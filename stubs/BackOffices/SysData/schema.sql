-- Stand-in for the SYSDATA reference database that 015's DAL reads: the tables it touches, as 003's model
-- (Models.BuildSysDataModel) maps them, made by the EF6 MySQL provider's script for that model; the schema
-- (sysdata) is the database itself, in utf8mb4, where the model's nvarchar columns are plain varchar (MariaDB's national
-- character set, utf8mb3, is one the provider's MySQL client cannot read). host/start.sh loads this, then seed.sql, into
-- MariaDB on each start.
SET FOREIGN_KEY_CHECKS = 0;

DROP TABLE IF EXISTS `PostCodeServiceOfferings`, `PostCodes`, `ServiceOfferings`, `CityNameVariations`, `Cities`, `States`, `CurrencyRates`, `Companies`, `Countries`, `Currencies`;
SET FOREIGN_KEY_CHECKS = 1;

CREATE TABLE `Currencies`(
  `Code` varchar (3) NOT NULL,
  `Alias` varchar (3),
  `Name` varchar (50),
  `Symbol` varchar (50),
  `Units` varchar (10),
  `ISONumber` char (3) NOT NULL,
  PRIMARY KEY (`Code`)
);

CREATE TABLE `Countries`(
  `Code` char (2) NOT NULL,
  `Name` varchar (50) NOT NULL,
  `ISOCode` char (3) NOT NULL,
  `ISONumber` char (3) NOT NULL,
  `InternationalCallingPrefix` smallint NOT NULL,
  `AlternateName` varchar (30),
  `Aliases` longtext,
  `GeoZoneCode` varchar (3) NOT NULL,
  `CurrencyCode` varchar (3) NOT NULL,
  `Capital` varchar (100),
  `AdministrativeRegionId` int,
  `PostCodeOption` char (1),
  `PostCodeMask1` varchar (15),
  `PostCodeMask2` varchar (15),
  `PostCodeMask3` varchar (15),
  `PostCodeMask4` varchar (15),
  `PostCodeMask5` varchar (15),
  `PostCodeMask6` varchar (15),
  `PostCodeMask7` varchar (15),
  `WeekBegins` varchar (27),
  `WeekEnds` varchar (50),
  `BusHrsTime` varchar (11),
  `LunchHrsTime` varchar (11),
  `ManagerId` int,
  `TimeZone` decimal( 3, 1 )  NOT NULL,
  `GeoLongitude` decimal( 9, 6 ) ,
  `GeoLatitude` decimal( 9, 6 ),
  PRIMARY KEY (`Code`),
  CONSTRAINT `SysCountry_Currency` FOREIGN KEY (`CurrencyCode`) REFERENCES `Currencies` (`Code`) ON DELETE NO ACTION
);

CREATE TABLE `Companies`(
  `Id` int NOT NULL,
  `Code` varchar (20) NOT NULL,
  `Name` varchar (50) NOT NULL,
  `Description` varchar (255),
  `TypeId` TINYINT UNSIGNED NOT NULL,
  `AccessLevel` int NOT NULL,
  `HomePageGroupId` int,
  `ManagerId` int,
  `TimeZone` decimal( 3, 1 ) ,
  `LegalName` varchar (1000),
  `Reference1` longtext,
  `Reference2` longtext,
  `Reference3` longtext,
  `PIN` varchar (50),
  `CRMCustomerId` int,
  `VOIPExtension` varchar (10),
  `AdministrativeRegionId` int,
  `CountryCode` char (2) NOT NULL,
  `WorkingDays` varchar (28),
  `BusinessHours` varchar (47),
  `BusinessExceptionDays` varchar (155),
  `Inactive` bool NOT NULL,
  `AddressId` int,
  PRIMARY KEY (`Id`),
  CONSTRAINT `SysCompany_Country` FOREIGN KEY (`CountryCode`) REFERENCES `Countries` (`Code`) ON DELETE NO ACTION
);

CREATE TABLE `CurrencyRates`(
  `Id` int NOT NULL AUTO_INCREMENT UNIQUE,
  `CurrencyCode` varchar (3) NOT NULL,
  `RateDate` date NOT NULL,
  `CompanyId` int,
  `XRate` decimal( 19, 8 )  NOT NULL,
  PRIMARY KEY (`Id`),
  CONSTRAINT `SysCurrencyRate_Company` FOREIGN KEY (`CompanyId`) REFERENCES `Companies` (`Id`) ON DELETE NO ACTION,
  CONSTRAINT `SysCurrency_CurrencyRates` FOREIGN KEY (`CurrencyCode`) REFERENCES `Currencies` (`Code`) ON DELETE CASCADE
);

CREATE TABLE `States`(
  `CountryCode` char (2) NOT NULL,
  `Name` varchar (100) NOT NULL,
  `Code` char (2),
  PRIMARY KEY (`CountryCode`, `Name`),
  CONSTRAINT `SysCountryState_Country` FOREIGN KEY (`CountryCode`) REFERENCES `Countries` (`Code`) ON DELETE CASCADE
);

CREATE TABLE `Cities`(
  `Id` int NOT NULL AUTO_INCREMENT UNIQUE,
  `Name` varchar (100) NOT NULL,
  `CountryCode` char (2) NOT NULL,
  `StateName` varchar (100),
  PRIMARY KEY (`Id`),
  CONSTRAINT `SysCity_Country` FOREIGN KEY (`CountryCode`) REFERENCES `Countries` (`Code`) ON DELETE CASCADE,
  CONSTRAINT `SysCity_State` FOREIGN KEY (`CountryCode`, `StateName`) REFERENCES `States` (`CountryCode`, `Name`) ON DELETE NO ACTION
);

CREATE TABLE `CityNameVariations`(
  `Id` int NOT NULL AUTO_INCREMENT UNIQUE,
  `Name` varchar (400) NOT NULL,
  `CityId` int NOT NULL,
  `Type` TINYINT UNSIGNED NOT NULL,
  PRIMARY KEY (`Id`),
  CONSTRAINT `SysCityNameVariation_City` FOREIGN KEY (`CityId`) REFERENCES `Cities` (`Id`) ON DELETE CASCADE
);

CREATE TABLE `ServiceOfferings`(
  `Id` int NOT NULL AUTO_INCREMENT UNIQUE,
  `CountryCode` char (2) NOT NULL,
  `CompanyId` int NOT NULL,
  `Code` varchar (3),
  `ProductGroups` varchar (12) NOT NULL,
  `ProductTypes` varchar (120),
  `ServiceMode` varchar (25) NOT NULL,
  `ServiceLevel` TINYINT UNSIGNED NOT NULL,
  `AvailableServices` varchar (50),
  `CutOffTime` varchar (50),
  `CutOffDayOfWeek` varchar (15),
  `DefaultCityId` int,
  `OriginCompanyCode` varchar (5),
  `Description` varchar (255),
  `Beyond` TINYINT UNSIGNED NOT NULL,
  PRIMARY KEY (`Id`),
  CONSTRAINT `SysServiceOffering_Company` FOREIGN KEY (`CompanyId`) REFERENCES `Companies` (`Id`) ON DELETE NO ACTION,
  CONSTRAINT `SysServiceOffering_Country` FOREIGN KEY (`CountryCode`) REFERENCES `Countries` (`Code`) ON DELETE NO ACTION,
  CONSTRAINT `SysServiceOffering_DefaultCity` FOREIGN KEY (`DefaultCityId`) REFERENCES `Cities` (`Id`) ON DELETE NO ACTION
);

CREATE TABLE `PostCodes`(
  `Id` int NOT NULL AUTO_INCREMENT UNIQUE,
  `CountryCode` char (2) NOT NULL,
  `PostCodePrefix` varchar (15),
  `PostCodeFrom` varchar (15),
  `PostCodeTo` varchar (15),
  `PostCodeSufix` varchar (15),
  `CityId` int NOT NULL,
  `SuburbId` int,
  PRIMARY KEY (`Id`),
  CONSTRAINT `SysPostCode_City` FOREIGN KEY (`CityId`) REFERENCES `Cities` (`Id`) ON DELETE NO ACTION,
  CONSTRAINT `SysPostCode_Country` FOREIGN KEY (`CountryCode`) REFERENCES `Countries` (`Code`) ON DELETE CASCADE
);

CREATE TABLE `PostCodeServiceOfferings`(
  `PostCodeId` int NOT NULL,
  `ServiceOfferingId` int NOT NULL,
  PRIMARY KEY (`PostCodeId`, `ServiceOfferingId`),
  CONSTRAINT `SysPostCode_ServiceOfferings_Source` FOREIGN KEY (`PostCodeId`) REFERENCES `PostCodes` (`Id`) ON DELETE CASCADE,
  CONSTRAINT `SysPostCode_ServiceOfferings_Target` FOREIGN KEY (`ServiceOfferingId`) REFERENCES `ServiceOfferings` (`Id`) ON DELETE CASCADE
);
