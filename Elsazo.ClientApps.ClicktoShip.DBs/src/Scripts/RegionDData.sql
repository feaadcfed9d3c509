-- Rows of region D (Saudi Arabia) for the local RegionD.dat file only: the server copy of a region
-- is loaded from that file. IDENTITY keys are left to the engine, so rows get 1, 2, 3... in order.
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('RUH', 'Riyadh area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'RUH', 'RUH', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, 'CODS', 'Riyadh area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (1, 'RUH', 'RUH', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, 'CODS', 'Riyadh area')
$
INSERT INTO ServiceArea (AreaName, AreaDescription) VALUES ('JED', 'Jeddah area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'JED', 'JED', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, 'CODS', 'Jeddah area')
$
INSERT INTO ServiceAreaDetails (ServiceAreaID, Entity, OriginEntity, ServiceLevel, ProductGroup, ProductType, ServiceType, PODPostingDays, AvailableServices, ServiceDescription) VALUES (2, 'JED', 'JED', 1, 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, 'CODS', 'Jeddah area')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (7, 'SA', 'RUH', 'PDX,PPX,ONP', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('RUH', 'RUH')
$
INSERT INTO Entities (ID, CountryCode, EntityCode, AllowedIncomingServices, AllowedIncomingEXPAdditionalServices, AllowedIncomingDOMAdditionalServices) VALUES (8, 'SA', 'JED', 'PDX,PPX,ONP', 'CODS,SIG,INSR,SHIELD', 'CODS')
$
INSERT INTO EntitiesLocations (EntityCode, LocationCode) VALUES ('JED', 'JED')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Riyadh', 'SA', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('SA', 1, 1, '', '11564', '11699', '', 'RUH')
$
INSERT INTO Cities (Name, CountryCode, StateID) VALUES ('Jeddah', 'SA', NULL)
$
INSERT INTO PostCodes (CountryCode, CityID, ServiceAreaID, PostCodePrefix, PostCodeFrom, PostCodeTo, PostCodeSufix, LocationCode) VALUES ('SA', 2, 2, '', '21577', '21599', '', 'JED')
$
-- The post-code indexes of the local file only: the upgrade from below 6006 drops and rebuilds
-- them on VistaDB, and on SQL Server creates them, so the server copy starts without them.
CREATE INDEX IX_PostCodeFrom ON PostCodes (PostCodeFrom)
$
CREATE INDEX IX_PostCodeTo ON PostCodes (PostCodeTo)
