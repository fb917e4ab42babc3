-- The host database tables that clsDBManager reads (MariaDB).
CREATE TABLE IF NOT EXISTS tblPalletItems (
    ID INT AUTO_INCREMENT PRIMARY KEY,
    PalletId VARCHAR(20) NOT NULL,
    ItemNumber VARCHAR(30) NOT NULL,
    Description VARCHAR(100),
    ProcessCode INT NOT NULL DEFAULT 0,
    Quantity INT NOT NULL DEFAULT 0
);

-- Scan rows, with the locations and parts they join to.
CREATE TABLE IF NOT EXISTS clrfid01 (
    ReaSN VARCHAR(20),
    SrlNbr VARCHAR(30),
    FrnPrtNbr VARCHAR(30),
    Description VARCHAR(100),
    CrtDte INT,
    CrtTme INT,
    CrtUsr VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS tblLocations (
    RegionID VARCHAR(20),
    WrhLoc VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS VlcPrmFP (
    FrnPrtNbr VARCHAR(30),
    WrhLoc VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS FrnPrts (
    FrnPrtNbr VARCHAR(30),
    Description VARCHAR(100)
);
