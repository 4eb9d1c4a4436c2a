-- Stand-in data: a small Northwind sample that the stand-in server (stubs/NorthwindStub) loads
-- into an in-memory SQLite database at start. Change a row here and its answers change.

CREATE TABLE Categories (CategoryID INTEGER PRIMARY KEY, CategoryName NVARCHAR(15) NOT NULL);
INSERT INTO Categories VALUES (1, 'Beverages');
INSERT INTO Categories VALUES (2, 'Condiments');
INSERT INTO Categories VALUES (3, 'Confections');

CREATE TABLE Products (ProductID INTEGER PRIMARY KEY, ProductName NVARCHAR(40) NOT NULL,
    CategoryID INTEGER REFERENCES Categories, UnitPrice MONEY NOT NULL);
INSERT INTO Products VALUES (1, 'Chai', 1, 18.00);
INSERT INTO Products VALUES (2, 'Chang', 1, 19.00);
INSERT INTO Products VALUES (3, 'Aniseed Syrup', 2, 10.00);
INSERT INTO Products VALUES (4, 'Chef Anton''s Cajun Seasoning', 2, 22.00);
INSERT INTO Products VALUES (5, 'Grandma''s Boysenberry Spread', 2, 25.00);
INSERT INTO Products VALUES (6, 'Northwoods Cranberry Sauce', 2, 40.00);
INSERT INTO Products VALUES (7, 'Côte de Blaye', 1, 263.50);
INSERT INTO Products VALUES (8, 'Sir Rodney''s Marmalade', 3, 81.00);
INSERT INTO Products VALUES (9, 'Teatime Chocolate Biscuits', 3, 9.20);
INSERT INTO Products VALUES (10, 'Pavlova', 3, 17.45);
INSERT INTO Products VALUES (11, 'Ipoh Coffee', 1, 46.00);
INSERT INTO Products VALUES (12, 'Gumbär Gummibärchen', 3, 31.23);

CREATE TABLE Customers (CustomerID NCHAR(5) PRIMARY KEY, CompanyName NVARCHAR(40) NOT NULL,
    City NVARCHAR(15), Country NVARCHAR(15));
INSERT INTO Customers VALUES ('ALFKI', 'Alfreds Futterkiste', 'Berlin', 'Germany');
INSERT INTO Customers VALUES ('ANATR', 'Ana Trujillo Emparedados y helados', 'México D.F.', 'Mexico');
INSERT INTO Customers VALUES ('AROUT', 'Around the Horn', 'London', 'UK');

CREATE TABLE Employees (EmployeeID INTEGER PRIMARY KEY, LastName NVARCHAR(20) NOT NULL,
    FirstName NVARCHAR(10) NOT NULL, Country NVARCHAR(15));
INSERT INTO Employees VALUES (1, 'Davolio', 'Nancy', 'USA');
INSERT INTO Employees VALUES (2, 'Fuller', 'Andrew', 'USA');
INSERT INTO Employees VALUES (5, 'Buchanan', 'Steven', 'UK');

CREATE TABLE Orders (OrderID INTEGER PRIMARY KEY, CustomerID NCHAR(5) REFERENCES Customers,
    EmployeeID INTEGER REFERENCES Employees, OrderDate DATETIME, ShippedDate DATETIME);
INSERT INTO Orders VALUES (10308, 'ANATR', 5, '1996-09-18 00:00:00', '1996-09-24 00:00:00');
INSERT INTO Orders VALUES (10355, 'AROUT', 1, '1996-11-15 00:00:00', '1996-11-20 00:00:00');
INSERT INTO Orders VALUES (10383, 'AROUT', 5, '1996-12-16 00:00:00', '1996-12-18 00:00:00');
INSERT INTO Orders VALUES (10643, 'ALFKI', 1, '1997-08-25 00:00:00', '1997-09-02 00:00:00');
INSERT INTO Orders VALUES (10692, 'ALFKI', 2, '1997-10-03 00:00:00', '1997-10-13 00:00:00');
INSERT INTO Orders VALUES (10702, 'ALFKI', 1, '1997-10-13 00:00:00', NULL);
INSERT INTO Orders VALUES (10926, 'ANATR', 2, '1998-03-04 00:00:00', '1998-03-11 00:00:00');

CREATE TABLE "Order Details" (OrderID INTEGER REFERENCES Orders, ProductID INTEGER REFERENCES Products,
    UnitPrice MONEY NOT NULL, Quantity SMALLINT NOT NULL, Discount REAL NOT NULL,
    PRIMARY KEY (OrderID, ProductID));
INSERT INTO "Order Details" VALUES (10308, 3, 10.00, 1, 0);
INSERT INTO "Order Details" VALUES (10308, 10, 17.45, 5, 0);
INSERT INTO "Order Details" VALUES (10355, 2, 19.00, 25, 0);
INSERT INTO "Order Details" VALUES (10355, 5, 25.00, 25, 0);
INSERT INTO "Order Details" VALUES (10383, 7, 263.50, 2, 0);
INSERT INTO "Order Details" VALUES (10383, 12, 31.23, 20, 0);
INSERT INTO "Order Details" VALUES (10643, 1, 18.00, 16, 0.25);
INSERT INTO "Order Details" VALUES (10643, 6, 40.00, 21, 0.25);
INSERT INTO "Order Details" VALUES (10643, 9, 9.20, 2, 0.25);
INSERT INTO "Order Details" VALUES (10692, 7, 263.50, 3, 0.2);
INSERT INTO "Order Details" VALUES (10692, 11, 46.00, 20, 0);
INSERT INTO "Order Details" VALUES (10702, 1, 18.00, 6, 0);
INSERT INTO "Order Details" VALUES (10702, 10, 17.45, 15, 0);
INSERT INTO "Order Details" VALUES (10926, 4, 22.00, 10, 0);
INSERT INTO "Order Details" VALUES (10926, 8, 81.00, 7, 0.1);
