-- Stand-in for the SYSDATA reference database: the rows the web services read (countries, currencies and their rates,
-- the entities (companies; their Ids key the Alerting and Core entity settings), states, cities and the other spellings
-- of their names, post codes and the service offered at them). Rates are kept for today and yesterday.
INSERT INTO `Currencies` (`Code`, `Alias`, `Name`, `Symbol`, `Units`, `ISONumber`) VALUES
  ('USD', 'USD', 'US Dollar', '$', 'Cents', '840'),
  ('JOD', 'JD', 'Jordanian Dinar', 'JD', 'Fils', '400'),
  ('AED', 'DH', 'UAE Dirham', 'AED', 'Fils', '784'),
  ('SAR', 'SR', 'Saudi Riyal', 'SR', 'Halalas', '682'),
  ('GBP', 'GBP', 'Pound Sterling', '£', 'Pence', '826');

INSERT INTO `Countries` (`Code`, `Name`, `ISOCode`, `ISONumber`, `InternationalCallingPrefix`, `GeoZoneCode`, `CurrencyCode`, `Capital`, `PostCodeOption`, `WeekBegins`, `WeekEnds`, `TimeZone`) VALUES
  ('JO', 'Jordan', 'JOR', '400', 962, 'ME', 'JOD', 'Amman', 'O', 'SUN', 'FRI,SAT', 3.0),
  ('AE', 'United Arab Emirates', 'ARE', '784', 971, 'ME', 'AED', 'Abu Dhabi', 'N', 'MON', 'SAT,SUN', 4.0),
  ('SA', 'Saudi Arabia', 'SAU', '682', 966, 'ME', 'SAR', 'Riyadh', 'O', 'SUN', 'FRI,SAT', 3.0),
  ('GB', 'United Kingdom', 'GBR', '826', 44, 'EU', 'GBP', 'London', 'M', 'MON', 'SAT,SUN', 0.0),
  ('US', 'United States', 'USA', '840', 1, 'NA', 'USD', 'Washington', 'M', 'MON', 'SAT,SUN', -5.0);

INSERT INTO `Companies` (`Id`, `Code`, `Name`, `TypeId`, `AccessLevel`, `TimeZone`, `CountryCode`, `WorkingDays`, `BusinessHours`, `Inactive`) VALUES
  (101, 'AMM', 'Amman', 1, 1, NULL, 'JO', 'SUN,MON,TUE,WED,THU', '08:00-18:00', 0),
  (102, 'DXB', 'Dubai', 1, 1, 4.0, 'AE', 'MON,TUE,WED,THU,FRI', '08:00-20:00', 0),
  (103, 'RUH', 'Riyadh', 1, 1, NULL, 'SA', 'SUN,MON,TUE,WED,THU', '08:00-17:00', 0);

-- Units of the currency per US dollar
INSERT INTO `CurrencyRates` (`CurrencyCode`, `RateDate`, `CompanyId`, `XRate`) VALUES
  ('JOD', CURDATE(), NULL, 0.709),
  ('AED', CURDATE(), NULL, 3.6725),
  ('SAR', CURDATE(), NULL, 3.75),
  ('JOD', CURDATE() - INTERVAL 1 DAY, NULL, 0.7085),
  ('AED', CURDATE() - INTERVAL 1 DAY, NULL, 3.6731),
  ('GBP', CURDATE() - INTERVAL 1 DAY, NULL, 0.7912);

INSERT INTO `States` (`CountryCode`, `Name`, `Code`) VALUES
  ('JO', 'Amman', 'AM'),
  ('JO', 'Irbid', 'IR'),
  ('AE', 'Dubai', 'DU'),
  ('SA', 'Riyadh', 'RI');

INSERT INTO `Cities` (`Id`, `Name`, `CountryCode`, `StateName`) VALUES
  (1, 'Amman', 'JO', 'Amman'),
  (2, 'Irbid', 'JO', 'Irbid'),
  (3, 'Dubai', 'AE', 'Dubai'),
  (4, 'Riyadh', 'SA', 'Riyadh');

-- Type 1: spellings customers write for the city
INSERT INTO `CityNameVariations` (`Name`, `CityId`, `Type`) VALUES
  ('Amaan', 1, 1),
  ('Aman', 1, 1),
  ('Irbed', 2, 1),
  ('Dubay', 3, 1),
  ('Riad', 4, 1),
  ('Greater Amman', 1, 2);

INSERT INTO `ServiceOfferings` (`Id`, `CountryCode`, `CompanyId`, `Code`, `ProductGroups`, `ProductTypes`, `ServiceMode`, `ServiceLevel`, `CutOffTime`, `DefaultCityId`, `OriginCompanyCode`, `Description`, `Beyond`) VALUES
  (1, 'JO', 101, 'PK1', 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 1, '16:00', 1, '*', 'Amman pickups', 0),
  (2, 'JO', 101, 'DL1', 'EXP,DOM', 'PDX,PPX,ONP', 'DLV', 1, '12:00', 1, '*', 'Amman deliveries', 0),
  (3, 'JO', 101, 'PK2', 'EXP,DOM', 'PDX,PPX,ONP', 'PKUP', 2, '13:00', 2, '*', 'Irbid pickups', 0),
  (4, 'AE', 102, 'PK1', 'EXP', 'PDX,PPX', 'PKUP', 1, '17:00', 3, '*', 'Dubai pickups', 0);

INSERT INTO `PostCodes` (`Id`, `CountryCode`, `PostCodePrefix`, `PostCodeFrom`, `PostCodeTo`, `CityId`) VALUES
  (1, 'JO', '', '11110', '11199', 1),
  (2, 'JO', '', '21110', '21199', 2),
  (3, 'AE', '', '0', '0', 3);

INSERT INTO `PostCodeServiceOfferings` (`PostCodeId`, `ServiceOfferingId`) VALUES
  (1, 1), (1, 2), (2, 3), (3, 4);
