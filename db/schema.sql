-- The tables that the report page reads.
CREATE TABLE IF NOT EXISTS ProductLevel (
    ProductLevelID INT NOT NULL PRIMARY KEY,
    ProductLevelName VARCHAR(100) NOT NULL
);

-- One row a product redeemed at a shop.
CREATE TABLE IF NOT EXISTS RedeemProduct (
    ProductLevelID INT NOT NULL,
    RedeemDateTime DATETIME NOT NULL,
    ProductCode VARCHAR(50) NOT NULL,
    ProductName VARCHAR(200) NOT NULL,
    Quantity INT NOT NULL,
    Points INT NOT NULL
);
