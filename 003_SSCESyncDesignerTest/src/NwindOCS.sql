-- The server database NwindOCS: the tables that the sync adapters read and write, and the
-- tombstone tables of deleted rows. Run it in the NwindOCS database.
CREATE TABLE Customers (
    CustomerID nchar(5) NOT NULL PRIMARY KEY,
    CompanyName nvarchar(40) NOT NULL,
    ContactName nvarchar(30) NULL,
    ContactTitle nvarchar(30) NULL,
    Address nvarchar(60) NULL,
    City nvarchar(15) NULL,
    Region nvarchar(15) NULL,
    PostalCode nvarchar(10) NULL,
    Country nvarchar(15) NULL,
    Phone nvarchar(24) NULL,
    Fax nvarchar(24) NULL,
    LastEditDate datetime NULL,
    CreationDate datetime NULL
);

CREATE TABLE Customers_Tombstone (
    CustomerID nchar(5) NOT NULL PRIMARY KEY,
    DeletionDate datetime NULL
);

CREATE TABLE Employees (
    EmployeeID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LastName nvarchar(20) NOT NULL,
    FirstName nvarchar(10) NOT NULL,
    Title nvarchar(30) NULL,
    TitleOfCourtesy nvarchar(25) NULL,
    BirthDate datetime NULL,
    HireDate datetime NULL,
    Address nvarchar(60) NULL,
    City nvarchar(15) NULL,
    Region nvarchar(15) NULL,
    PostalCode nvarchar(10) NULL,
    Country nvarchar(15) NULL,
    HomePhone nvarchar(24) NULL,
    Extension nvarchar(4) NULL,
    Photo image NULL,
    Notes ntext NULL,
    ReportsTo int NULL,
    PhotoPath nvarchar(255) NULL,
    LastEditDate datetime NULL,
    CreationDate datetime NULL
);

CREATE TABLE Employees_Tombstone (
    EmployeeID int NOT NULL PRIMARY KEY,
    DeletionDate datetime NULL
);

CREATE TABLE Products (
    ProductID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ProductName nvarchar(40) NOT NULL,
    SupplierID int NULL,
    CategoryID int NULL,
    QuantityPerUnit nvarchar(20) NULL,
    UnitPrice money NULL,
    UnitsInStock smallint NULL,
    UnitsOnOrder smallint NULL,
    ReorderLevel smallint NULL,
    Discontinued bit NOT NULL,
    LastEditDate datetime NULL,
    CreationDate datetime NULL
);

CREATE TABLE Products_Tombstone (
    ProductID int NOT NULL PRIMARY KEY,
    DeletionDate datetime NULL
);

CREATE TABLE Shippers (
    ShipperID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CompanyName nvarchar(40) NOT NULL,
    Phone nvarchar(24) NULL,
    LastEditDate datetime NULL,
    CreationDate datetime NULL
);

CREATE TABLE Shippers_Tombstone (
    ShipperID int NOT NULL PRIMARY KEY,
    DeletionDate datetime NULL
);
