-- The database ds_shop of the shop server, made by TdsServer on its first start: the tables and
-- columns iCart2013 uses.
CREATE TABLE [Products] (
    [ProductID] int IDENTITY(1,1) PRIMARY KEY,
    [BarCode] nvarchar(50),
    [UserCode] nvarchar(50),
    [ProductName] nvarchar(100),
    [PricePurchase] money DEFAULT 0,
    [UnitPrice] money DEFAULT 0,
    [UnitsInStock] int DEFAULT 0,
    [Image] image,
    [Picture] image,
    [UnitPrice2] money DEFAULT 0,
    [Discount] float DEFAULT 0,
    [QuantityPerUnit2nd] int DEFAULT 1,
    [QuantityPerUnit] int DEFAULT 1,
    [ProductName3] nvarchar(100),
    [UnitPrice3] money DEFAULT 0,
    [UnitPrice4] money DEFAULT 0,
    [SupplierID] int,
    [DtoExipDate] datetime,
    [ProductName4] nvarchar(100),
    [ProductName2] nvarchar(100),
    [CategoryID] int,
    [Tax] float DEFAULT 0
);
CREATE TABLE [Customers] (
    [CustomerID] int IDENTITY(1,1) PRIMARY KEY,
    [CompanyName] nvarchar(100),
    [Phone] nvarchar(50),
    [Address] nvarchar(200)
);
CREATE TABLE [Config] (
    [EmployeeID] int IDENTITY(1,1) PRIMARY KEY,
    [UserID] nvarchar(50)
);
CREATE TABLE [Orders] (
    [OrderID] int IDENTITY(1,1) PRIMARY KEY,
    [CustomerID] int,
    [EmployeeID] int,
    [OrderDate] datetime,
    [Final] bit,
    [Status] nvarchar(50),
    [FacturaID] int,
    [AlbaranID] int,
    [RequiredDate] datetime,
    [ShipName] nvarchar(50),
    [ShipAddress] nvarchar(100),
    [Remark] nvarchar(255),
    [SubTotal] money,
    [ValueAddTax] float,
    [Receivd] money,
    [PayMode] nvarchar(20),
    [Cash] money,
    [VISA] money,
    [PayOthers] money,
    [TaxInclude] bit,
    [Profits] money,
    [TaxC] float,
    [PriceBase] money,
    [PriceIncTax] money,
    [AttachTax] money,
    [ShipPostalCode] nvarchar(20),
    [Discount] float
);
CREATE TABLE [Order Details] (
    [ID] int IDENTITY(1,1) PRIMARY KEY,
    [OrderID] int,
    [ProductID] int,
    [BarCode] nvarchar(50),
    [UserCode] nvarchar(50),
    [ProductName] nvarchar(100),
    [UnitPricePuchase] money,
    [UnitPrice] money,
    [Discount] float,
    [Quantity] float,
    [QuantityPerUnit2nd] int,
    [QuantityPerUnit] int,
    [Bultos2nd] int,
    [Bultos] int,
    [Tax] float,
    [TaxC] float
);
CREATE TABLE [Purchase] (
    [OrderID] int IDENTITY(1,1) PRIMARY KEY,
    [SupplierID] int,
    [EmployeeID] int,
    [OrderDate] datetime,
    [Final] bit,
    [Status] nvarchar(50),
    [SubTotal] money,
    [Remark] nvarchar(255)
);
CREATE TABLE [Purchase Details] (
    [ID] int IDENTITY(1,1) PRIMARY KEY,
    [OrderID] int,
    [ProductID] int,
    [UserCode] nvarchar(50),
    [ProductName] nvarchar(100),
    [UnitPrice] money,
    [Discount] float,
    [Quantity] float,
    [QuantityPerUnit2nd] int,
    [QuantityPerUnit] int,
    [Bultos2nd] int,
    [Bultos] int,
    [Tax] float
);
CREATE TABLE [Sys_log_All] (
    [OrderID] int,
    [OrderDate] datetime,
    [Employye] nvarchar(255),
    [SubTotal] money
);
