-- Local database: the customer's product groups, products and services (refreshed from the web
-- services) and local settings. Statements are separated by a dollar sign on its own line.
CREATE TABLE ProductGroups (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, ProductGroup_Code char(3) NOT NULL, ProductGroup_Name varchar(50) NOT NULL)
$
CREATE TABLE Products (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, ProductGroup_Code char(3) NOT NULL, Product_Code char(3) NOT NULL, Product_Name varchar(100) NOT NULL, Product_Description varchar(255) NULL, Dutiable bit NOT NULL)
$
CREATE TABLE Services (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Product_Group char(3) NOT NULL, Service varchar(5) NOT NULL, ServiceName varchar(100) NOT NULL, CanBeCombinedWith varchar(255) NULL, CannotbeCombinedWSrv varchar(255) NULL, CannotbeCombinedWProd varchar(255) NULL)
$
CREATE TABLE Local_Settings (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, CutoffTime varchar(10) NULL, ExpDimensionalFactor int NOT NULL, DOMDimensionalFactor int NOT NULL)
$
INSERT INTO ProductGroups (ProductGroup_Code, ProductGroup_Name) VALUES ('EXP', 'Express')
$
INSERT INTO ProductGroups (ProductGroup_Code, ProductGroup_Name) VALUES ('DOM', 'Domestic')
$
INSERT INTO Products (ProductGroup_Code, Product_Code, Product_Name, Product_Description, Dutiable) VALUES ('EXP', 'PDX', 'Priority Document Express', 'Documents', 0)
$
INSERT INTO Products (ProductGroup_Code, Product_Code, Product_Name, Product_Description, Dutiable) VALUES ('EXP', 'PPX', 'Priority Parcel Express', 'Parcels', 1)
$
INSERT INTO Products (ProductGroup_Code, Product_Code, Product_Name, Product_Description, Dutiable) VALUES ('DOM', 'ONP', 'Overnight Parcel', 'Parcels', 0)
$
INSERT INTO Services (Product_Group, Service, ServiceName, CanBeCombinedWith, CannotbeCombinedWSrv, CannotbeCombinedWProd) VALUES ('EXP', 'CODS', 'Cash on Delivery', '', '', '')
$
INSERT INTO Services (Product_Group, Service, ServiceName, CanBeCombinedWith, CannotbeCombinedWSrv, CannotbeCombinedWProd) VALUES ('DOM', 'CODS', 'Cash on Delivery', '', '', '')
$
INSERT INTO Local_Settings (CutoffTime, ExpDimensionalFactor, DOMDimensionalFactor) VALUES ('17:00', 5000, 5000)
