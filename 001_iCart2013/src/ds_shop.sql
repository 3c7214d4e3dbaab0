-- The local database of iCart2013 (ds_shop.sdf), in SQL Server Compact's dialect.
-- The build makes an empty ds_shop.sdf from it beside the program (stubs/sdfmake).
CREATE TABLE Products (
    PID int NOT NULL PRIMARY KEY,
    BarCode nvarchar(300) NULL,
    UserCode nvarchar(300) NULL,
    ProductName nvarchar(300) NULL,
    PricePurchase money NULL,
    UnitPrice money NULL,
    UnitsInStock int NULL,
    Image image NULL,
    ProductID int NULL
);
CREATE INDEX Barcode1 ON Products (BarCode);

-- Products added (TYPE 1) or changed (TYPE 2) here and not yet sent to the server.
CREATE TABLE ProductsModify (
    PID int NOT NULL,
    TYPE int NOT NULL
);

CREATE TABLE Orders (
    OrderID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Remark nvarchar(255) NULL,
    Status nvarchar(50) NULL
);

CREATE TABLE OrderDetails (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    OrderID int NULL,
    ProductID int NOT NULL,
    BarCode nvarchar(1000) NULL,
    UserCode nvarchar(128) NULL,
    ProductName nvarchar(255) NULL,
    UnitPrice money NOT NULL,
    Quantity numeric(18,3) NOT NULL
);
