-- Stand-in for the central PACK database: the tables Service.asmx's SQL and PackCentral2 read and write, and the components on offer.
CREATE TABLE Pack_Registrations (Regs_PackRegGUID TEXT COLLATE NOCASE PRIMARY KEY, Regs_CreatedDate TEXT NOT NULL, Regs_LastActivity TEXT,
  Regs_Enabled INTEGER NOT NULL, Regs_CRMCustID INTEGER NOT NULL, Regs_SourceID INTEGER NOT NULL, Regs_EmailAddress TEXT);
-- Its row ID is the identity column ID of SQL Server's table, which an INSERT without column names leaves out.
CREATE TABLE Pack_RegistrationsAccounts (PackRegGUID TEXT COLLATE NOCASE NOT NULL, CRMCustomerID INTEGER NOT NULL);
CREATE TABLE SystemComponents (ComponentType INTEGER NOT NULL, ComponentName TEXT NOT NULL, AvailableVersion INTEGER NOT NULL, URL TEXT);
CREATE TABLE Pack_Waybills (Waybill_No TEXT NOT NULL, PackRegGUID TEXT COLLATE NOCASE NOT NULL, Entity TEXT, Product INTEGER, Service INTEGER, TS TEXT NOT NULL);
CREATE TABLE Pack_Manifests (PackRegGUID TEXT COLLATE NOCASE NOT NULL, Manifest TEXT, Waybills TEXT, TS TEXT NOT NULL);
CREATE TABLE Pack_Pickups (PackRegGUID TEXT COLLATE NOCASE NOT NULL, PickupRequest TEXT, Waybills TEXT, TS TEXT NOT NULL);

INSERT INTO SystemComponents VALUES (1, 'ClickToShip', 6048, 'releases/ClickToShip.6048.zip');
INSERT INTO SystemComponents VALUES (2, 'MainDB', 6048, 'releases/MainDB.6048.sql');
INSERT INTO SystemComponents VALUES (3, 'GlobalDB', 6049, 'releases/GlobalDB.6049.sql');
