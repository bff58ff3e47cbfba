-- Creates the TelviTix database tables and the rows a fresh install needs.

CREATE TABLE CompanySetup (
    Name VARCHAR(255) NOT NULL DEFAULT '',
    Address1 VARCHAR(255) NOT NULL DEFAULT '',
    Address2 VARCHAR(255) NOT NULL DEFAULT '',
    City VARCHAR(255) NOT NULL DEFAULT '',
    State VARCHAR(50) NOT NULL DEFAULT '',
    Zip VARCHAR(50) NOT NULL DEFAULT '',
    Phone VARCHAR(50) NOT NULL DEFAULT '',
    Fax VARCHAR(50) NOT NULL DEFAULT '',
    Email VARCHAR(255) NOT NULL DEFAULT '',
    Website VARCHAR(255) NOT NULL DEFAULT '',
    EmailServer VARCHAR(255) NOT NULL DEFAULT '',
    EmailServerUser VARCHAR(255) NOT NULL DEFAULT '',
    EmailServerPassword VARCHAR(255) NOT NULL DEFAULT '',
    RequireOperatorBadgeWI BIT NOT NULL DEFAULT 0,
    LabelQty BIGINT NOT NULL DEFAULT 0,
    SupervisorPassword VARCHAR(255) NOT NULL DEFAULT '',
    WagoLive BIT NOT NULL DEFAULT 0,
    WagoIP VARCHAR(50) NOT NULL DEFAULT '',
    WagoPort VARCHAR(50) NOT NULL DEFAULT '',
    WagoUnitID VARCHAR(50) NOT NULL DEFAULT '',
    WagoScanInterval VARCHAR(50) NOT NULL DEFAULT '',
    WagoReadLength VARCHAR(50) NOT NULL DEFAULT '',
    ServerListeningIP VARCHAR(50) NOT NULL DEFAULT '',
    ServerListeningPort VARCHAR(50) NOT NULL DEFAULT '',
    ClientListeningPort VARCHAR(50) NOT NULL DEFAULT '',
    ClientScanInterval VARCHAR(50) NOT NULL DEFAULT '',
    FinalStationPassInputAddress VARCHAR(50) NOT NULL DEFAULT '',
    FinalStationCartSensorInputAddress VARCHAR(50) NOT NULL DEFAULT '',
    FinalStationCartStopOutputAddress VARCHAR(50) NOT NULL DEFAULT '',
    BuildLabelText VARCHAR(8000) NOT NULL DEFAULT '',
    RightSideTrimPlateLabelText VARCHAR(8000) NOT NULL DEFAULT '',
    RearEndCoverLabelText VARCHAR(8000) NOT NULL DEFAULT ''
);

CREATE TABLE States (
    State VARCHAR(50) NOT NULL DEFAULT ''
);

CREATE TABLE UserType (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    Name VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE Permission (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    Name VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE [User] (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    Name VARCHAR(255) NOT NULL DEFAULT '',
    Address VARCHAR(255) NOT NULL DEFAULT '',
    City VARCHAR(255) NOT NULL DEFAULT '',
    State VARCHAR(50) NOT NULL DEFAULT '',
    Zip VARCHAR(50) NOT NULL DEFAULT '',
    Phone VARCHAR(50) NOT NULL DEFAULT '',
    Fax VARCHAR(50) NOT NULL DEFAULT '',
    Email VARCHAR(255) NOT NULL DEFAULT '',
    Type VARCHAR(255) NOT NULL DEFAULT '',
    UserName VARCHAR(255) NOT NULL DEFAULT '',
    Password VARCHAR(255) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE UserPermissions (
    UserID BIGINT,
    PermissionID BIGINT
);

CREATE TABLE Stations (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    Name VARCHAR(255) NOT NULL DEFAULT '',
    AlarmOutputAddress VARCHAR(50) NOT NULL DEFAULT '',
    CartReleaseOutputAddress VARCHAR(50) NOT NULL DEFAULT '',
    CartClearInputAddress VARCHAR(50) NOT NULL DEFAULT '',
    TorqueJobOutputAddress1 VARCHAR(50) NOT NULL DEFAULT '',
    TorqueJobOutputAddress2 VARCHAR(50) NOT NULL DEFAULT '',
    TorqueJobOutputAddress3 VARCHAR(50) NOT NULL DEFAULT '',
    TorqueJobStartOutputAddress VARCHAR(50) NOT NULL DEFAULT '',
    TorqueJobPassInputAddress VARCHAR(50) NOT NULL DEFAULT '',
    FileSuffix VARCHAR(50) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE Items (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    SAPNumber VARCHAR(255) NOT NULL DEFAULT '',
    GMPartNumber VARCHAR(255) NOT NULL DEFAULT '',
    ItemNumber VARCHAR(255) NOT NULL DEFAULT '',
    Description VARCHAR(8000) NOT NULL DEFAULT '',
    ColorCode VARCHAR(50) NOT NULL DEFAULT '',
    Color VARCHAR(255) NOT NULL DEFAULT '',
    IsRightSideTrimPlate BIT DEFAULT 0,
    IsRearEndCover BIT DEFAULT 0,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE Parts (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    SAPNumber VARCHAR(255) NOT NULL DEFAULT '',
    LessFinishPartNumber VARCHAR(255) NOT NULL DEFAULT '',
    FinishPartNumber VARCHAR(255) NOT NULL DEFAULT '',
    ColorCode VARCHAR(50) NOT NULL DEFAULT '',
    Color VARCHAR(255) NOT NULL DEFAULT '',
    IsRightSideTrimPlate BIT NOT NULL DEFAULT 0,
    IsRearEndCover BIT NOT NULL DEFAULT 0,
    ItemLinkID BIGINT,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE PartStationLink (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    PartID BIGINT,
    StationID BIGINT,
    TorqueRequired BIT NOT NULL DEFAULT 0,
    TorqueJobOutput1 VARCHAR(50) NOT NULL DEFAULT '',
    TorqueJobOutput2 VARCHAR(50) NOT NULL DEFAULT '',
    TorqueJobOutput3 VARCHAR(50) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE PartStationItemLink (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    PartID BIGINT,
    StationID BIGINT,
    ItemID BIGINT,
    Qty FLOAT DEFAULT 0,
    PTL BIT NOT NULL DEFAULT 0,
    Scan BIT NOT NULL DEFAULT 0,
    Test BIT NOT NULL DEFAULT 0,
    PTLInputAddress VARCHAR(50) NOT NULL DEFAULT '',
    PTLOutputAddress VARCHAR(50) NOT NULL DEFAULT '',
    PTLOutputBit VARCHAR(50) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE PartAlerts (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    PartID BIGINT,
    Alert VARCHAR(8000) NOT NULL DEFAULT '',
    ExpireDate DATETIME,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE TestInstructions (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    Name VARCHAR(255) NOT NULL DEFAULT '',
    FileName VARCHAR(8000) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE PartTestInstructionLink (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    PartID BIGINT,
    TestInstructionID BIGINT,
    WorkStation VARCHAR(255) NOT NULL DEFAULT '',
    OrderBy BIGINT DEFAULT 0,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE Production (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    PartID BIGINT,
    MainLogID BIGINT,
    BatchNumber VARCHAR(50),
    BatchTotal VARCHAR(50),
    StationComplete1 BIT DEFAULT 0,
    StationReject1 BIT DEFAULT 0,
    StationCompleteDate1 DATETIME,
    StationCompleteBy1 VARCHAR(255),
    StationTorqueGood1 BIT DEFAULT 0,
    StationManualAccept1 BIT DEFAULT 0,
    StationComplete2 BIT DEFAULT 0,
    StationReject2 BIT DEFAULT 0,
    StationCompleteDate2 DATETIME,
    StationCompleteBy2 VARCHAR(255),
    StationTorqueGood2 BIT DEFAULT 0,
    StationManualAccept2 BIT DEFAULT 0,
    StationComplete3 BIT DEFAULT 0,
    StationReject3 BIT DEFAULT 0,
    StationCompleteDate3 DATETIME,
    StationCompleteBy3 VARCHAR(255),
    StationTorqueGood3 BIT DEFAULT 0,
    StationManualAccept3 BIT DEFAULT 0,
    StationComplete4 BIT DEFAULT 0,
    StationReject4 BIT DEFAULT 0,
    StationCompleteDate4 DATETIME,
    StationCompleteBy4 VARCHAR(255),
    StationTorqueGood4 BIT DEFAULT 0,
    StationManualAccept4 BIT DEFAULT 0,
    StationRework BIT DEFAULT 0,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE ProductionDetail (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    ProductionID BIGINT,
    StationID BIGINT,
    LinkItemID BIGINT,
    PTL BIT NOT NULL DEFAULT 0,
    Scan BIT NOT NULL DEFAULT 0,
    ScanData VARCHAR(255),
    RightSideTrimPlateID BIGINT,
    RearEndCoverID BIGINT,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE ProductionRightSideTrimPlate (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    PartID BIGINT,
    ItemID BIGINT,
    MainLogID BIGINT,
    StationComplete BIT DEFAULT 0,
    StationReject BIT DEFAULT 0,
    StationCompleteDate DATETIME,
    StationCompleteBy VARCHAR(255),
    StationManualAccept BIT DEFAULT 0,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE ProductionDetailRightSideTrimPlate (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    ProductionID BIGINT,
    StationID BIGINT,
    LinkItemID BIGINT,
    PTL BIT NOT NULL DEFAULT 0,
    Scan BIT NOT NULL DEFAULT 0,
    ScanData VARCHAR(255),
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE ProductionRearEndCover (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    PartID BIGINT,
    ItemID BIGINT,
    MainLogID BIGINT,
    StationComplete BIT DEFAULT 0,
    StationReject BIT DEFAULT 0,
    StationCompleteDate DATETIME,
    StationCompleteBy VARCHAR(255),
    StationManualAccept BIT DEFAULT 0,
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE ProductionDetailRearEndCover (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    ProductionID BIGINT,
    StationID BIGINT,
    LinkItemID BIGINT,
    PTL BIT NOT NULL DEFAULT 0,
    Scan BIT NOT NULL DEFAULT 0,
    ScanData VARCHAR(255),
    EnteredBy VARCHAR(255) NOT NULL DEFAULT '',
    EnteredDate DATETIME,
    EditedBy VARCHAR(255) NOT NULL DEFAULT '',
    EditedDate DATETIME
);

CREATE TABLE LogMain (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    LogDate DATETIME,
    SAPBarcode VARCHAR(255) NOT NULL DEFAULT '',
    BadgeScan VARCHAR(255) NOT NULL DEFAULT '',
    PartID BIGINT,
    PartName VARCHAR(255) NOT NULL DEFAULT '',
    Quantity BIGINT,
    ErrorMsg VARCHAR(8000) NOT NULL DEFAULT '',
    ReferenceNumber VARCHAR(255) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE LogStationScan (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    LogDate DATETIME,
    StationID BIGINT,
    BCScan VARCHAR(255) NOT NULL DEFAULT '',
    BadgeScan VARCHAR(255) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE LogError (
    ID BIGINT IDENTITY(1,1) PRIMARY KEY,
    LogDate DATETIME,
    Category VARCHAR(255) NOT NULL DEFAULT '',
    Description VARCHAR(8000) NOT NULL DEFAULT '',
    ErrorMsg VARCHAR(8000) NOT NULL DEFAULT '',
    EnteredBy VARCHAR(255) NOT NULL DEFAULT ''
);

CREATE TABLE PartScanLog (
    ScanDate DATETIME,
    Part VARCHAR(255) NOT NULL DEFAULT '',
    Badge VARCHAR(255) NOT NULL DEFAULT '',
    Station VARCHAR(255) NOT NULL DEFAULT '',
    Screen VARCHAR(255) NOT NULL DEFAULT ''
);

INSERT INTO CompanySetup (
    Name,
    Address1,
    Address2,
    City,
    State,
    Zip,
    Phone,
    Fax,
    Email,
    Website,
    EmailServer,
    EmailServerUser,
    EmailServerPassword,
    RequireOperatorBadgeWI,
    LabelQty,
    SupervisorPassword,
    WagoLive,
    WagoIP,
    WagoPort,
    WagoUnitID,
    WagoScanInterval,
    WagoReadLength,
    ServerListeningIP,
    ServerListeningPort,
    ClientListeningPort,
    ClientScanInterval,
    FinalStationPassInputAddress,
    FinalStationCartSensorInputAddress,
    FinalStationCartStopOutputAddress,
    BuildLabelText,
    RightSideTrimPlateLabelText,
    RearEndCoverLabelText
) VALUES (
    'TelviTix Sample Company',
    '100 Main Street',
    'Suite 1',
    'Detroit',
    'MI',
    '48201',
    '313-555-0100',
    '313-555-0101',
    '',
    'www.example.com',
    '',
    '',
    '',
    0,
    10,
    'super',
    0,
    '127.0.0.1',
    '502',
    '0',
    '500',
    '16',
    '127.0.0.1',
    '65000',
    '65001',
    '1000',
    '',
    '',
    '',
    '^XA^CI0^PW812^LL406^CF0,28^FO30,20^FDBUILD LABEL^FS^FO30,55^FDSAP: #SAPNUMBER#^FS^FO30,90^FDLess Finish: #LESSFINISHPN#  Finish: #FINISHPN#^FS^FO30,125^FDColor: #COLORCODE# #COLOR#^FS^FO30,160^FDGM: #GMPARTNUMBER#  Item: #ITEMNUMBER# #ITEMDESC#^FS^FO30,200^BY2^BCN,70,Y,N,N^FD#SERIALNUMBER#^FS^FO30,310^FDSerial: #SERIALNUMBER#  #XOFY#^FS^FO30,345^FDPrinted #PRINTDATE# by #PRINTEDBY#^FS^XZ',
    '^XA^CI0^PW812^LL406^CF0,28^FO30,20^FDRIGHT SIDE TRIM PLATE^FS^FO30,55^FDSAP: #SAPNUMBER#^FS^FO30,90^FDLess Finish: #LESSFINISHPN#  Finish: #FINISHPN#^FS^FO30,125^FDColor: #COLORCODE# #COLOR#^FS^FO30,160^FDGM: #GMPARTNUMBER#  Item: #ITEMNUMBER# #ITEMDESC#^FS^FO30,200^BY2^BCN,70,Y,N,N^FD#SERIALNUMBER#^FS^FO30,310^FDSerial: #SERIALNUMBER#  #XOFY#^FS^FO30,345^FDPrinted #PRINTDATE# by #PRINTEDBY#^FS^XZ',
    '^XA^CI0^PW812^LL406^CF0,28^FO30,20^FDREAR END COVER^FS^FO30,55^FDSAP: #SAPNUMBER#^FS^FO30,90^FDLess Finish: #LESSFINISHPN#  Finish: #FINISHPN#^FS^FO30,125^FDColor: #COLORCODE# #COLOR#^FS^FO30,160^FDGM: #GMPARTNUMBER#  Item: #ITEMNUMBER# #ITEMDESC#^FS^FO30,200^BY2^BCN,70,Y,N,N^FD#SERIALNUMBER#^FS^FO30,310^FDSerial: #SERIALNUMBER#  #XOFY#^FS^FO30,345^FDPrinted #PRINTDATE# by #PRINTEDBY#^FS^XZ'
);

INSERT INTO States (State) VALUES ('AL');
INSERT INTO States (State) VALUES ('AK');
INSERT INTO States (State) VALUES ('AZ');
INSERT INTO States (State) VALUES ('AR');
INSERT INTO States (State) VALUES ('CA');
INSERT INTO States (State) VALUES ('CO');
INSERT INTO States (State) VALUES ('CT');
INSERT INTO States (State) VALUES ('DE');
INSERT INTO States (State) VALUES ('FL');
INSERT INTO States (State) VALUES ('GA');
INSERT INTO States (State) VALUES ('HI');
INSERT INTO States (State) VALUES ('ID');
INSERT INTO States (State) VALUES ('IL');
INSERT INTO States (State) VALUES ('IN');
INSERT INTO States (State) VALUES ('IA');
INSERT INTO States (State) VALUES ('KS');
INSERT INTO States (State) VALUES ('KY');
INSERT INTO States (State) VALUES ('LA');
INSERT INTO States (State) VALUES ('ME');
INSERT INTO States (State) VALUES ('MD');
INSERT INTO States (State) VALUES ('MA');
INSERT INTO States (State) VALUES ('MI');
INSERT INTO States (State) VALUES ('MN');
INSERT INTO States (State) VALUES ('MS');
INSERT INTO States (State) VALUES ('MO');
INSERT INTO States (State) VALUES ('MT');
INSERT INTO States (State) VALUES ('NE');
INSERT INTO States (State) VALUES ('NV');
INSERT INTO States (State) VALUES ('NH');
INSERT INTO States (State) VALUES ('NJ');
INSERT INTO States (State) VALUES ('NM');
INSERT INTO States (State) VALUES ('NY');
INSERT INTO States (State) VALUES ('NC');
INSERT INTO States (State) VALUES ('ND');
INSERT INTO States (State) VALUES ('OH');
INSERT INTO States (State) VALUES ('OK');
INSERT INTO States (State) VALUES ('OR');
INSERT INTO States (State) VALUES ('PA');
INSERT INTO States (State) VALUES ('RI');
INSERT INTO States (State) VALUES ('SC');
INSERT INTO States (State) VALUES ('SD');
INSERT INTO States (State) VALUES ('TN');
INSERT INTO States (State) VALUES ('TX');
INSERT INTO States (State) VALUES ('UT');
INSERT INTO States (State) VALUES ('VT');
INSERT INTO States (State) VALUES ('VA');
INSERT INTO States (State) VALUES ('WA');
INSERT INTO States (State) VALUES ('WV');
INSERT INTO States (State) VALUES ('WI');
INSERT INTO States (State) VALUES ('WY');

INSERT INTO UserType (Name) VALUES ('Admin');
INSERT INTO UserType (Name) VALUES ('Operator');

INSERT INTO Permission (Name) VALUES ('Company Setup');
INSERT INTO Permission (Name) VALUES ('User Entry/Edit');
INSERT INTO Permission (Name) VALUES ('Workstation Setup');
INSERT INTO Permission (Name) VALUES ('Part Entry/Edit');
INSERT INTO Permission (Name) VALUES ('Work Instruction Viewer');
INSERT INTO Permission (Name) VALUES ('Test Instructions Entry/Edit');
INSERT INTO Permission (Name) VALUES ('Production - Main');
INSERT INTO Permission (Name) VALUES ('Item Entry/Edit');
INSERT INTO Permission (Name) VALUES ('Station Entry/Edit');
INSERT INTO Permission (Name) VALUES ('Label Format Edit');

INSERT INTO [User] (Name,Type,UserName,Password) VALUES ('Administrator','Admin','admin','admin');
INSERT INTO [User] (Name,Type,UserName,Password) VALUES ('Work Instruction Station','Operator','WI','WI');

INSERT INTO UserPermissions (UserID,PermissionID) VALUES (2,5);

INSERT INTO Stations (Name,FileSuffix) VALUES ('AS1','_AS1');
INSERT INTO Stations (Name,FileSuffix) VALUES ('AS2','_AS2');
INSERT INTO Stations (Name,FileSuffix) VALUES ('AS3','_AS3');
INSERT INTO Stations (Name,FileSuffix) VALUES ('AS4','_AS4');
INSERT INTO Stations (Name,FileSuffix) VALUES ('PS1','_PS1');
INSERT INTO Stations (Name,FileSuffix) VALUES ('PS2','_PS2');
