-- Rows of region C (India, United States) for the local RegionC.dat file only: the server copy of a region
-- is loaded from that file. IDENTITY keys are left to the engine, so rows get 1, 2, 3... in order.
INSERT INTO States (Code, Name, CountryCode) VALUES ('MH', 'Maharashtra', 'IN')
$
INSERT INTO States (Code, Name, CountryCode) VALUES ('DL', 'Delhi', 'IN')
$
INSERT INTO States (Code, Name, CountryCode) VALUES ('NY', 'New York', 'US')
$
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('BOM', 'Mumbai area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'BOM', 'BOM', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, 'CODS', 'Mumbai area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'BOM', 'BOM', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, 'CODS', 'Mumbai area')
$
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('NYC', 'New York area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'NYC', 'NYC', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, 'CODS', 'New York area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'NYC', 'NYC', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, 'CODS', 'New York area')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (5, 'IN', 'BOM', 'PDX,PPX,ONP', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('BOM', 'BOM')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (6, 'US', 'NYC', 'PDX,PPX,ONP', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('NYC', 'NYC')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Mumbai', 'IN', 1)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('IN', 1, 1, '', '400001', '400099', '', 'BOM')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('New Delhi', 'IN', 2)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('IN', 2, 1, '', '110001', '110099', '', 'BOM')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('New York', 'US', 3)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('US', 3, 2, '', '10001', '10299', '', 'NYC')
$
-- The post-code indexes of the local file only: the upgrade from below 6006 drops and rebuilds
-- them on VistaDB, and on SQL Server creates them, so the server copy starts without them.
CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)
$
CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)
