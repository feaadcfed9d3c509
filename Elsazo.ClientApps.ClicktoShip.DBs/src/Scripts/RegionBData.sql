-- Rows of region B (United Kingdom, Turkey) for the local RegionB.dat file only: the server copy of a region
-- is loaded from that file. IDENTITY keys are left to the engine, so rows get 1, 2, 3... in order.
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('LON', 'London area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'LON', 'LON', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, 'CODS', 'London area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'LON', 'LON', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, 'CODS', 'London area')
$
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('IST', 'Istanbul area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'IST', 'IST', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, 'CODS', 'Istanbul area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'IST', 'IST', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, 'CODS', 'Istanbul area')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (3, 'GB', 'LON', 'PDX,PPX,ONP', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('LON', 'LON')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (4, 'TR', 'IST', 'PDX,PPX,ONP', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('IST', 'IST')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('London', 'GB', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('GB', 1, 1, 'SW', '1', '1', '', 'LON')
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('GB', 1, 1, 'EC', '1', '1', '', 'LON')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Manchester', 'GB', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('GB', 2, 1, 'M', '1', '1', '', 'LON')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Istanbul', 'TR', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('TR', 3, 2, '', '34000', '34999', '', 'IST')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Ankara', 'TR', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('TR', 4, 2, '', '06000', '06999', '', 'IST')
$
-- The post-code indexes of the local file only: the upgrade from below 6006 drops and rebuilds
-- them on VistaDB, and on SQL Server creates them, so the server copy starts without them.
CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)
$
CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)
