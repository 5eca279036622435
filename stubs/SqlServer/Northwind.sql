-- A small Northwind database for the SQL Server stand-in (SQLite). Identity columns are INTEGER PRIMARY KEY
-- AUTOINCREMENT; stored procedures are rows of StoredProcedures.
CREATE TABLE Categories (
  CategoryID INTEGER PRIMARY KEY AUTOINCREMENT,
  CategoryName nvarchar(15) NOT NULL,
  Description ntext);
INSERT INTO Categories (CategoryName, Description) VALUES
  ('Beverages', 'Soft drinks, coffees, teas, beers, and ales'),
  ('Condiments', 'Sweet and savory sauces, relishes, spreads, and seasonings'),
  ('Confections', 'Desserts, candies, and sweet breads'),
  ('Dairy Products', 'Cheeses'),
  ('Seafood', 'Seaweed and fish');

CREATE TABLE Products (
  ProductID INTEGER PRIMARY KEY AUTOINCREMENT,
  ProductName nvarchar(40) NOT NULL,
  CategoryID int REFERENCES Categories (CategoryID),
  QuantityPerUnit nvarchar(20),
  UnitPrice money DEFAULT 0,
  UnitsInStock smallint DEFAULT 0,
  Discontinued bit NOT NULL DEFAULT 0);
INSERT INTO Products (ProductName, CategoryID, QuantityPerUnit, UnitPrice, UnitsInStock, Discontinued) VALUES
  ('Chai', 1, '10 boxes x 20 bags', 18, 39, 0),
  ('Chang', 1, '24 - 12 oz bottles', 19, 17, 0),
  ('Aniseed Syrup', 2, '12 - 550 ml bottles', 10, 13, 0),
  ('Chef Anton''s Cajun Seasoning', 2, '48 - 6 oz jars', 22, 53, 0),
  ('Pavlova', 3, '32 - 500 g boxes', 17.45, 29, 0),
  ('Queso Cabrales', 4, '1 kg pkg.', 21, 22, 0),
  ('Ikura', 5, '12 - 200 ml jars', 31, 31, 0);

CREATE TABLE Shippers (
  ShipperID INTEGER PRIMARY KEY AUTOINCREMENT,
  CompanyName nvarchar(40) NOT NULL,
  Phone nvarchar(24));
INSERT INTO Shippers (CompanyName, Phone) VALUES
  ('Speedy Express', '(503) 555-9831'),
  ('United Package', '(503) 555-3199'),
  ('Federal Shipping', '(503) 555-9931');

CREATE TABLE Employees (
  EmployeeID INTEGER PRIMARY KEY AUTOINCREMENT,
  LastName nvarchar(20) NOT NULL,
  FirstName nvarchar(10) NOT NULL,
  Title nvarchar(30),
  HireDate datetime,
  City nvarchar(15),
  Country nvarchar(15));
INSERT INTO Employees (LastName, FirstName, Title, HireDate, City, Country) VALUES
  ('Davolio', 'Nancy', 'Sales Representative', '1992-05-01 00:00:00', 'Seattle', 'USA'),
  ('Fuller', 'Andrew', 'Vice President, Sales', '1992-08-14 00:00:00', 'Tacoma', 'USA'),
  ('Leverling', 'Janet', 'Sales Representative', '1992-04-01 00:00:00', 'Kirkland', 'USA'),
  ('Buchanan', 'Steven', 'Sales Manager', '1993-10-17 00:00:00', 'London', 'UK'),
  ('Suyama', 'Michael', 'Sales Representative', '1993-10-17 00:00:00', 'London', 'UK'),
  ('King', 'Robert', 'Sales Representative', '1994-01-02 00:00:00', 'London', 'UK'),
  ('Callahan', 'Laura', 'Inside Sales Coordinator', '1994-03-05 00:00:00', 'Seattle', 'USA');

CREATE TABLE Customers (
  CustomerID nchar(5) PRIMARY KEY,
  CompanyName nvarchar(40) NOT NULL,
  ContactName nvarchar(30),
  City nvarchar(15),
  Country nvarchar(15),
  Phone nvarchar(24));
INSERT INTO Customers VALUES
  ('ALFKI', 'Alfreds Futterkiste', 'Maria Anders', 'Berlin', 'Germany', '030-0074321'),
  ('ANATR', 'Ana Trujillo Emparedados y helados', 'Ana Trujillo', 'México D.F.', 'Mexico', '(5) 555-4729'),
  ('AROUT', 'Around the Horn', 'Thomas Hardy', 'London', 'UK', '(171) 555-7788'),
  ('BLAUS', 'Blauer See Delikatessen', 'Hanna Moos', 'Mannheim', 'Germany', '0621-08460'),
  ('FRANK', 'Frankenversand', 'Peter Franken', 'München', 'Germany', '089-0877310');

CREATE TABLE StoredProcedures (Name nvarchar(128) PRIMARY KEY, Body ntext NOT NULL);
INSERT INTO StoredProcedures VALUES
  ('AddShipper', 'INSERT INTO Shippers (CompanyName, Phone) VALUES (@CompanyName, @Phone); SET @ID = last_insert_rowid()');
