-- Address book database. Statements are separated by a dollar sign on its own line.
CREATE TABLE AddressBook (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Shpr_Acct_No varchar(20) NULL, Company_Name nvarchar(100) NOT NULL, Company_Ref nvarchar(100) NULL, Address_Line_1 nvarchar(100) NULL, Address_Line_2 nvarchar(100) NULL, Address_Line_3 nvarchar(100) NULL, Post_Code varchar(30) NULL, City nvarchar(100) NULL, State nvarchar(100) NULL, Country_Code char(2) NULL, Country_Name varchar(100) NULL, Tel_No varchar(25) NULL, Fax_No varchar(25) NULL, E_Mail varchar(100) NULL, Default_Shpr bit NOT NULL, Default_Cons bit NOT NULL, Is_Shipper bit NOT NULL, Is_Consignee bit NOT NULL, Categories nvarchar(1000) NULL)
$
CREATE TABLE DepartmentsContacts (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Company_ID int NOT NULL, Dept_Name nvarchar(100) NULL, Dept_ContactName nvarchar(100) NULL, Dept_ContactPhone varchar(25) NULL, Dept_ContactExtension varchar(10) NULL, Dept_ContactEmail varchar(100) NULL, Dept_ContactMobile varchar(25) NULL, Dept_ContactTitle nvarchar(50) NULL, Dept_Default bit NOT NULL)
$
CREATE TABLE AddressBookCategories (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Name nvarchar(100) NOT NULL)
$
CREATE TABLE AddressBookVSCategories (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Category_ID int NOT NULL, Company_ID int NOT NULL)
$
-- The departments of each address book entry, keyed on the entry (AddressBook.ID).
CREATE VIEW vShipperDepartment AS SELECT Company_ID AS ID, Dept_Name FROM DepartmentsContacts
$
-- One row per address book entry and contact, in the names AddressBookFlatRecord (006) reads; ID is the entry's.
CREATE VIEW vAddressBook AS SELECT AddressBook.ID, AddressBook.Shpr_Acct_No AS AccountNumber, AddressBook.Company_Name AS CompanyName, AddressBook.Company_Ref AS Reference, AddressBook.Address_Line_1 AS Address, AddressBook.Post_Code AS PostCode, AddressBook.City, AddressBook.State, AddressBook.Country_Code AS Country, AddressBook.Country_Name, AddressBook.Tel_No AS Telephone, AddressBook.Fax_No AS Fax, AddressBook.E_Mail AS Email, AddressBook.Default_Shpr, AddressBook.Is_Shipper, AddressBook.Is_Consignee, AddressBook.Categories, DepartmentsContacts.ID AS ContactID, DepartmentsContacts.Dept_Name AS DepartmentName, DepartmentsContacts.Dept_ContactName AS ContactName, DepartmentsContacts.Dept_ContactTitle AS ContactTitle, DepartmentsContacts.Dept_ContactPhone AS ContactPhone, DepartmentsContacts.Dept_ContactExtension AS ContactPhoneExt, DepartmentsContacts.Dept_ContactMobile AS ContactMobile, DepartmentsContacts.Dept_ContactEmail AS ContactEmail, DepartmentsContacts.Dept_Default AS DefaultDept FROM AddressBook INNER JOIN DepartmentsContacts ON DepartmentsContacts.Company_ID = AddressBook.ID
