-- SQLite schema of the tables that EntityDiagrams1.rlinq maps, with no rows.
-- Make a database from it with: sqlite3 northwind.db < src/Northwind.sql
CREATE TABLE Categories (CategoryID INTEGER PRIMARY KEY, CategoryName TEXT NOT NULL);
CREATE TABLE CustomerDemographics (CustomerTypeID TEXT PRIMARY KEY, CustomerDesc TEXT);
CREATE TABLE Customers (CustomerID TEXT PRIMARY KEY, CompanyName TEXT NOT NULL, ContactName TEXT,
    ContactTitle TEXT, Address TEXT, City TEXT, Region TEXT, PostalCode TEXT, Country TEXT, Phone TEXT,
    Fax TEXT, Bool INTEGER);
CREATE TABLE CustomerCustomerDemo (CustomerID TEXT NOT NULL, CustomerTypeID TEXT NOT NULL,
    PRIMARY KEY (CustomerID, CustomerTypeID));
CREATE TABLE Employees (EmployeeID INTEGER PRIMARY KEY, LastName TEXT NOT NULL, FirstName TEXT NOT NULL,
    Title TEXT, TitleOfCourtesy TEXT, BirthDate TEXT, HireDate TEXT, Address TEXT, City TEXT, Region TEXT,
    PostalCode TEXT, Country TEXT, HomePhone TEXT, Extension TEXT, Photo BLOB, Notes TEXT,
    ReportsTo INTEGER, PhotoPath TEXT);
CREATE TABLE EmployeeTerritories (EmployeeID INTEGER NOT NULL, TerritoryID TEXT NOT NULL,
    PRIMARY KEY (EmployeeID, TerritoryID));
CREATE TABLE Messages (MessageId INTEGER PRIMARY KEY, Text TEXT, Date TEXT NOT NULL, Title TEXT,
    Sender TEXT, Receiver TEXT, RadProductId INTEGER NOT NULL, UserId INTEGER NOT NULL);
CREATE TABLE "Order Details" (OrderID INTEGER NOT NULL, ProductID INTEGER NOT NULL,
    UnitPrice NUMERIC NOT NULL, Quantity INTEGER NOT NULL, Discount REAL NOT NULL,
    PRIMARY KEY (OrderID, ProductID));
CREATE TABLE Orders (OrderID INTEGER PRIMARY KEY, CustomerID TEXT, EmployeeID INTEGER, OrderDate TEXT,
    RequiredDate TEXT, ShippedDate TEXT, ShipVia INTEGER, Freight NUMERIC, ShipName TEXT,
    ShipAddress TEXT, ShipCity TEXT, ShipRegion TEXT, ShipPostalCode TEXT, ShipCountry TEXT);
CREATE TABLE Products (ProductID INTEGER PRIMARY KEY, ProductName TEXT NOT NULL, SupplierID INTEGER,
    CategoryID INTEGER, QuantityPerUnit TEXT, UnitPrice NUMERIC, UnitsInStock INTEGER,
    UnitsOnOrder INTEGER, ReorderLevel INTEGER, Discontinued INTEGER NOT NULL DEFAULT 0,
    voa_class INTEGER NOT NULL DEFAULT 0, pges INTEGER);
CREATE TABLE RadProducts (RadProductId INTEGER PRIMARY KEY, Name TEXT, Description TEXT);
CREATE TABLE Region (RegionID INTEGER PRIMARY KEY, RegionDescription TEXT NOT NULL);
CREATE TABLE Shippers (ShipperID INTEGER PRIMARY KEY, CompanyName TEXT NOT NULL, Phone TEXT);
CREATE TABLE Suppliers (SupplierID INTEGER PRIMARY KEY, CompanyName TEXT NOT NULL, ContactName TEXT,
    ContactTitle TEXT, Address TEXT, City TEXT, Region TEXT, PostalCode TEXT, Country TEXT, Phone TEXT,
    Fax TEXT, HomePage TEXT);
CREATE TABLE Territories (TerritoryID TEXT PRIMARY KEY, TerritoryDescription TEXT NOT NULL,
    RegionID INTEGER);
CREATE TABLE Users (UserId INTEGER PRIMARY KEY, Name TEXT, Email TEXT, Image TEXT);
CREATE TABLE UserRadProducts (UserId INTEGER NOT NULL, RadProductId INTEGER NOT NULL,
    PRIMARY KEY (UserId, RadProductId));
