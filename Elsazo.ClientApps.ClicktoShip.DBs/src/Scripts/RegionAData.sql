-- Rows of region A (Jordan, United Arab Emirates) for the local RegionA.dat file only: the server copy of a region
-- is loaded from that file. IDENTITY keys are left to the engine, so rows get 1, 2, 3... in order.
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('AMM', 'Amman area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'AMM', 'AMM', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, 'CODS', 'Amman area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'AMM', 'AMM', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, 'CODS', 'Amman area')
$
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('DXB', 'Dubai area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'DXB', 'DXB', 1, 'EXP,DOM', 'PDX,PPX,ONP,SMD', 'DLV', 1, 'CODS', 'Dubai area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'DXB', 'DXB', 1, 'EXP,DOM', 'PDX,PPX,ONP,SMD', 'PKUP', 1, 'CODS', 'Dubai area')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (1, 'JO', 'AMM', 'PDX,PPX,ONP', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('AMM', 'AMM')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (2, 'AE', 'DXB', 'PDX,PPX,ONP,SMD', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('DXB', 'DXB')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Amman', 'JO', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('JO', 1, 1, '', '', '', '', 'AMM')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Irbid', 'JO', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('JO', 2, 1, '', '', '', '', 'AMM')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Dubai', 'AE', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('AE', 3, 2, '', '', '', '', 'DXB')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Abu Dhabi', 'AE', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('AE', 4, 2, '', '', '', '', 'DXB')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Sharjah', 'AE', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('AE', 5, 2, '', '', '', '', 'DXB')
$
-- The post-code indexes of the local file only: the upgrade from below 6006 drops and rebuilds
-- them on VistaDB, and on SQL Server creates them, so the server copy starts without them.
CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)
$
CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)
