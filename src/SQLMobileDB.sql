-- The program's database (SQLMobileDB.sdf), as SQLite DDL. The build runs it through sqlite3 when
-- the output folder has no database yet. Text columns compare without regard to case, as in SQL CE.
-- Flags are BIT (numeric affinity), so the code's '1' and '0' literals match them. Columns that an
-- import can leave empty default to '' because the code reads them with GetString.

CREATE TABLE RouteData (
    Street NVARCHAR(100) COLLATE NOCASE,
    House NVARCHAR(100) COLLATE NOCASE,
    DeliveryStatus NVARCHAR(100) COLLATE NOCASE,
    SystemID NVARCHAR(100) COLLATE NOCASE,
    RFID NVARCHAR(100) COLLATE NOCASE NOT NULL DEFAULT '',
    Suffix NVARCHAR(100) COLLATE NOCASE,
    ServiceType NVARCHAR(100) COLLATE NOCASE,
    CartSize NVARCHAR(100) COLLATE NOCASE NOT NULL DEFAULT '',
    CartType NVARCHAR(100) COLLATE NOCASE NOT NULL DEFAULT '',
    RouteID INTEGER PRIMARY KEY AUTOINCREMENT,
    CustomerTixID NVARCHAR(100) COLLATE NOCASE NOT NULL DEFAULT ''
);

-- The four indexes an import drops and creates again.
CREATE INDEX NCI_Street ON RouteData (Street);
CREATE INDEX NCI_House ON RouteData (House);
CREATE INDEX NCI_DeliveryStatus ON RouteData (DeliveryStatus);
CREATE INDEX NCI_SystemID ON RouteData (SystemID);

-- No unique key: the import adds streets again and then removes the duplicates.
CREATE TABLE Streets (
    StreetName NVARCHAR(100) COLLATE NOCASE,
    StreetLetter NVARCHAR(10) COLLATE NOCASE,
    OpenTickets BIT,
    UploadedTickets BIT
);

CREATE TABLE Transactions (
    Street NVARCHAR(100) COLLATE NOCASE,
    Address NVARCHAR(100) COLLATE NOCASE,
    ContainerSize NVARCHAR(100) COLLATE NOCASE,
    AddressType NVARCHAR(100) COLLATE NOCASE,
    RFID NVARCHAR(100) COLLATE NOCASE,
    Latitude NVARCHAR(100) COLLATE NOCASE,
    Longitude NVARCHAR(100) COLLATE NOCASE,
    BrokenComponent NVARCHAR(100) COLLATE NOCASE,
    BrokenComments NVARCHAR(4000) COLLATE NOCASE,
    Status NVARCHAR(100) COLLATE NOCASE,
    ServiceType NVARCHAR(100) COLLATE NOCASE,
    SystemID NVARCHAR(100) COLLATE NOCASE,
    DateTime DATETIME,
    UserName NVARCHAR(100) COLLATE NOCASE,
    Suffix NVARCHAR(100) COLLATE NOCASE,
    RouteID BIGINT,
    CustomerTixID NVARCHAR(100) COLLATE NOCASE
);

-- One row, which the program inserts with its defaults on first start.
CREATE TABLE Settings (
    RFIDPower INT,
    GPSEnable BIT,
    CartSizes NVARCHAR(200) COLLATE NOCASE,
    ServiceTypes NVARCHAR(200) COLLATE NOCASE,
    ReasonCodes NVARCHAR(500) COLLATE NOCASE,
    HouseColWidth INT,
    UnitColWidth INT,
    CartSizeColWidth INT,
    CartTypeColWidth INT,
    ServiceTypeColWidth INT,
    DeliveryStatusColWidth INT,
    RFIDColWidth INT,
    SystemIDColWidth INT,
    RouteIDColWidth INT,
    FieldSite NVARCHAR(100) COLLATE NOCASE,
    DisableCartSizeType BIT,
    DisableAddService BIT,
    EnableServiceCenter BIT,
    MotorollaCOMPort NVARCHAR(20) COLLATE NOCASE,
    InventoryStatus NVARCHAR(500) COLLATE NOCASE,
    InventoryLocations NVARCHAR(500) COLLATE NOCASE,
    UserName NVARCHAR(100) COLLATE NOCASE,
    Password NVARCHAR(100) COLLATE NOCASE,
    Token NVARCHAR(100) COLLATE NOCASE
);

-- Date holds the text the scan screen writes (MM/dd/yyyy HH:mm:ss).
CREATE TABLE Inventory (
    RFID NVARCHAR(100) COLLATE NOCASE,
    InventoryStatus NVARCHAR(100) COLLATE NOCASE,
    CartSize NVARCHAR(100) COLLATE NOCASE,
    CartType NVARCHAR(100) COLLATE NOCASE,
    InventoryLocation NVARCHAR(100) COLLATE NOCASE,
    Date NVARCHAR(100) COLLATE NOCASE
);
