-- Stand-in for the central AlbeRel database behind the COM components: entities, customers, cities, products, rates, waybill stock and tracking.
CREATE TABLE Entities (Entity TEXT PRIMARY KEY, Name TEXT NOT NULL, CountryCode TEXT NOT NULL, Type INTEGER NOT NULL, SubType INTEGER NOT NULL);
-- Cust_ID is the CRM customer's ID, as the other back offices know the customer.
CREATE TABLE Customers (Cust_ID INTEGER PRIMARY KEY, Cust_CustomerNo TEXT NOT NULL, Cust_Name TEXT NOT NULL, Cust_Entity TEXT NOT NULL, Cust_CountryCode TEXT NOT NULL, Cust_PIN TEXT NOT NULL);
-- ARCC: an account that is charged; THRD: third-party billing; each for a product group.
CREATE TABLE CustomerStatuses (Cust_ID INTEGER NOT NULL, StatusCode TEXT NOT NULL, ProductGroup TEXT NOT NULL);
-- Charge = Base + PerKg for each started kilogram; a customer's own rate (Cust_ID) before the published one (NULL).
CREATE TABLE Rates (Cust_ID INTEGER, ProductGroup TEXT NOT NULL, ProductType TEXT NOT NULL, Currency TEXT NOT NULL, Base REAL NOT NULL, PerKg REAL NOT NULL);
CREATE TABLE Cities (CountryCode TEXT NOT NULL, CityName TEXT NOT NULL, StateCode TEXT NOT NULL, Entity TEXT NOT NULL, LocationCode TEXT NOT NULL,
  PostCodePrefix TEXT NOT NULL, PostCodeFrom TEXT NOT NULL, PostCodeTo TEXT NOT NULL);
CREATE TABLE VisitorProperties (TokenGUID TEXT NOT NULL, Name TEXT NOT NULL, Value TEXT);
CREATE TABLE WaybillStock (Entity TEXT NOT NULL, Product INTEGER NOT NULL, NextNumber INTEGER NOT NULL, PRIMARY KEY (Entity, Product));
CREATE TABLE ProductTypes (ProductGroup TEXT NOT NULL, ProductType TEXT NOT NULL, Description TEXT NOT NULL, CustomerDescription TEXT, Dutiable INTEGER NOT NULL, CustomerView INTEGER NOT NULL);
CREATE TABLE ProductServices (ProductGroup TEXT NOT NULL, Service TEXT NOT NULL, CustomerDescription TEXT, CannotbeCombinedWSrv TEXT, CannotbeCombinedWProd TEXT, CustomerView INTEGER NOT NULL);
CREATE TABLE HAWBs (HAWBNumber TEXT PRIMARY KEY, ShipperAccount TEXT NOT NULL, OriginCountry TEXT NOT NULL, Pieces INTEGER NOT NULL, PickupDate TEXT NOT NULL, Reference1 TEXT);
CREATE TABLE HAWBUpdates (HAWBNumber TEXT NOT NULL, ActionDate TEXT NOT NULL, TrackingCodeDescription TEXT NOT NULL, Comments1 TEXT, UpdateLocationFormatted TEXT);

INSERT INTO Entities VALUES ('AMM', 'Amman', 'JO', 1, 0), ('DXB', 'Dubai', 'AE', 1, 0), ('BEY', 'Beirut', 'LB', 1, 1);
INSERT INTO Customers VALUES (5001, '100200', 'Cedar Trading', 'AMM', 'JO', '4321'), (5002, '100300', 'Harbour Books', 'AMM', 'JO', '8765'), (5003, '200100', 'Gulf Parts', 'DXB', 'AE', '1111'),
  (5005, '23279', 'Olive Press Stationers', 'AMM', 'JO', '2327');
INSERT INTO CustomerStatuses VALUES (5001, 'ARCC', 'EXP'), (5001, 'ARCC', 'DOM'), (5001, 'THRD', 'EXP'), (5002, 'ARCC', 'DOM'),
  (5003, 'ARCC', 'EXP'), (5003, 'ARCC', 'DOM'), (5003, 'THRD', 'EXP'), (5003, 'THRD', 'DOM'),
  (5005, 'ARCC', 'EXP'), (5005, 'ARCC', 'DOM');
INSERT INTO Rates VALUES (NULL, 'EXP', 'PPX', 'USD', 18, 6.5), (NULL, 'EXP', 'PDX', 'USD', 12, 4), (NULL, 'DOM', 'ONP', 'USD', 4, 1.25), (5001, 'EXP', 'PPX', 'USD', 15, 5);
INSERT INTO Cities VALUES ('JO', 'Amman', 'AM', 'AMM', 'AMM01', '', '11110', '11199'), ('JO', 'Zarqa', 'ZA', 'AMM', 'ZRQ01', '', '13110', '13199'),
  ('JO', 'Irbid', 'IR', 'AMM', 'IRB01', '', '21110', '21199'), ('AE', 'Dubai', 'DU', 'DXB', 'DXB01', '', '00000', '00000'),
  ('AE', 'Sharjah', 'SH', 'DXB', 'SHJ01', '', '00000', '00000');
INSERT INTO VisitorProperties VALUES ('5b6f4c3e-2a1d-4e8f-9c7b-1d2e3f4a5b6c', 'CRMCustID', '5001'), ('5b6f4c3e-2a1d-4e8f-9c7b-1d2e3f4a5b6c', 'CRMCustID', '5002');
INSERT INTO WaybillStock VALUES ('AMM', 1, 41000000), ('AMM', 2, 51000000), ('DXB', 1, 42000000);
INSERT INTO ProductTypes VALUES ('EXP', 'PPX', 'Priority Parcel Express', 'Parcels, express', 1, 1), ('EXP', 'PDX', 'Priority Document Express', 'Documents, express', 0, 1),
  ('EXP', 'GPX', 'Ground Parcel Express', 'Parcels by road', 1, 0), ('DOM', 'ONP', 'Overnight Parcel', 'Parcels, next day', 0, 1);
INSERT INTO ProductServices VALUES ('EXP', 'INSR', 'Insurance', '', '', 1), ('EXP', 'CODS', 'Cash on delivery', '', 'PDX', 1),
  ('EXP', 'SIGR', 'Signature required', '', '', 0), ('DOM', 'CODS', 'Cash on delivery', '', '', 1);
INSERT INTO HAWBs VALUES ('40000123', '100200', 'JO', 2, '2024-05-02T09:30:00', 'PO-7781'), ('40000124', '100200', 'JO', 1, '2024-05-03T11:00:00', 'PO-7782');
INSERT INTO HAWBUpdates VALUES ('40000123', '2024-05-02T09:30:00', 'Picked up', 'Collected from shipper', 'Amman, Jordan'),
  ('40000123', '2024-05-03T06:10:00', 'In transit', 'Departed hub', 'Amman, Jordan'),
  ('40000123', '2024-05-04T14:20:00', 'Delivery', 'Signed by: K. Haddad', 'Dubai, United Arab Emirates'),
  ('40000124', '2024-05-03T11:00:00', 'Picked up', 'Collected from shipper', 'Zarqa, Jordan');
