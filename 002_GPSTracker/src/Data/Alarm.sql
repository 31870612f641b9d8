-- Tables of Data\Alarm.db. The OleDb stand-in runs this script when it opens a database file that
-- does not exist yet, and so makes a fresh database with one language (EN) and the user admin.

CREATE TABLE SystemLog (
    LogID INTEGER PRIMARY KEY AUTOINCREMENT,
    LogDateTime DATETIME DEFAULT (datetime('now','localtime')),
    UserID TEXT,
    FormID TEXT,
    Description TEXT
);

CREATE TABLE [User] (
    UserID TEXT PRIMARY KEY,
    Name TEXT,
    Password TEXT,
    Remark TEXT
);

CREATE TABLE UserFunction (
    UserID TEXT,
    ModuleID TEXT,
    FunctionID TEXT,
    PRIMARY KEY (UserID, ModuleID, FunctionID)
);

CREATE TABLE Module (
    ModuleID TEXT PRIMARY KEY,
    ResourceID TEXT,
    OrderID INTEGER
);

CREATE TABLE [Function] (
    ModuleID TEXT,
    FunctionID TEXT,
    ResourceID TEXT,
    PRIMARY KEY (ModuleID, FunctionID)
);

CREATE TABLE LanguageResource (
    LanguageID TEXT,
    ResourceID TEXT,
    ResourceString TEXT,
    PRIMARY KEY (LanguageID, ResourceID)
);

CREATE TABLE [Point] (
    PointID TEXT PRIMARY KEY,
    Name TEXT,
    PointType TEXT DEFAULT '0'
);

CREATE TABLE AlarmCase (
    AlarmCaseID TEXT,
    LanguageID TEXT,
    AlarmCaseName TEXT,
    PRIMARY KEY (AlarmCaseID, LanguageID)
);

CREATE TABLE AlarmLog (
    LogID INTEGER PRIMARY KEY AUTOINCREMENT,
    PointID TEXT,
    LogDateTime DATETIME DEFAULT (datetime('now','localtime')),
    MapX DOUBLE DEFAULT 0,
    MapY DOUBLE DEFAULT 0,
    LocationX DOUBLE DEFAULT 0,
    LocationY DOUBLE DEFAULT 0,
    Speed DOUBLE DEFAULT 0,
    Direction DOUBLE DEFAULT 0,
    Altitude DOUBLE DEFAULT 0,
    AlarmCase TEXT,
    Description TEXT DEFAULT '',
    TEL TEXT,
    Oil DOUBLE DEFAULT 0,
    Oil2 DOUBLE DEFAULT 0,
    Temperature DOUBLE DEFAULT 0,
    LBS BOOLEAN DEFAULT 0,
    ACCStatus TEXT,
    DoorStatus TEXT,
    ImageURL TEXT
);

-- Each alarm with its point's name and its case's name in every language.
CREATE VIEW V_AlarmLog AS
    SELECT A.*, P.Name AS PointName, C.LanguageID, C.AlarmCaseName
    FROM AlarmLog A
    JOIN AlarmCase C ON C.AlarmCaseID = A.AlarmCase
    LEFT JOIN [Point] P ON P.PointID = A.PointID;

-- The screens on the main window's menu and their functions.
INSERT INTO Module (ModuleID, ResourceID, OrderID) VALUES
    ('SystemSettings', 'SystemSettings', 1),
    ('SystemLog', 'menuSystemLog', 2),
    ('User', 'UserRightSettings', 3);

INSERT INTO [Function] (ModuleID, FunctionID, ResourceID) VALUES
    ('SystemSettings', 'View', 'Function_View'),
    ('SystemLog', 'View', 'Function_View'),
    ('SystemLog', 'Delete', 'btDelete'),
    ('User', 'View', 'Function_View');

-- The administrator, with an empty password and every right.
INSERT INTO [User] (UserID, Name, Password, Remark) VALUES ('admin', 'Administrator', '', '');
INSERT INTO UserFunction (UserID, ModuleID, FunctionID) SELECT 'admin', ModuleID, FunctionID FROM [Function];

-- Alarm cases by the code the device sends.
INSERT INTO AlarmCase (AlarmCaseID, LanguageID, AlarmCaseName) VALUES
    ('01', 'EN', 'Flow alarm'),
    ('02', 'EN', 'Fault alarm'),
    ('03', 'EN', 'Collision alarm'),
    ('04', 'EN', 'Call alarm'),
    ('05', 'EN', 'Temperature alarm'),
    ('06', 'EN', 'Out of area alarm'),
    ('08', 'EN', 'Movement alarm');

INSERT INTO LanguageResource (LanguageID, ResourceID, ResourceString) VALUES
    ('EN', 'AppName', 'GPS Tracker'),
    ('EN', 'menuSystem', 'System'),
    ('EN', 'SystemSettings', 'System settings'),
    ('EN', 'menuSystemLog', 'System log'),
    ('EN', 'menuAddUser', 'Add user'),
    ('EN', 'menuEditUser', 'Edit user'),
    ('EN', 'menuExit', 'Exit'),
    ('EN', 'PointList', 'Points'),
    ('EN', 'Function_View', 'View'),
    ('EN', 'UserRightSettings', 'User rights'),
    ('EN', 'CurrentLocation', 'Current location: '),
    ('EN', 'ItemDetails', 'Details'),
    ('EN', 'AlarmLog', 'Alarm log'),
    ('EN', 'AlarmInfo', 'Alarm information'),
    ('EN', 'GPSSettings', 'GPS server'),
    ('EN', 'EmailSettings', 'Email'),
    ('EN', 'Loading', 'Loading...'),
    ('EN', 'LBS', 'Base station location'),
    ('EN', 'btClearSelect', 'Clear selection'),
    ('EN', 'btDelete', 'Delete'),
    ('EN', 'btQuit', 'Close'),
    ('EN', 'btRefush', 'Refresh'),
    ('EN', 'btSave', 'Save'),
    ('EN', 'btSearch', 'Search'),
    ('EN', 'btSelectAll', 'Select all'),
    ('EN', 'btShowPoint', 'Show point'),
    ('EN', 'labEmailID', 'Account:'),
    ('EN', 'labEmailServer', 'Mail server:'),
    ('EN', 'labFunction', 'Functions:'),
    ('EN', 'labModule', 'Modules:'),
    ('EN', 'labPassword', 'Password:'),
    ('EN', 'labPort', 'Port:'),
    ('EN', 'labRemark', 'Remark:'),
    ('EN', 'labSearchDay', 'Days back:'),
    ('EN', 'labServer', 'Server address:'),
    ('EN', 'labUserID', 'User ID:'),
    ('EN', 'labUserName', 'Name:'),
    ('EN', 'Grid_ID', 'ID'),
    ('EN', 'Grid_PointID', 'Point ID'),
    ('EN', 'Grid_Name', 'Name'),
    ('EN', 'Grid_DateTime', 'Date/time'),
    ('EN', 'Grid_UserID', 'User ID'),
    ('EN', 'Grid_FormID', 'Form'),
    ('EN', 'Grid_Description', 'Description'),
    ('EN', 'Grid_MapX', 'Longitude'),
    ('EN', 'Grid_MapY', 'Latitude'),
    ('EN', 'Grid_Speed', 'Speed'),
    ('EN', 'Grid_Direction', 'Direction'),
    ('EN', 'Grid_Altitude', 'Altitude'),
    ('EN', 'Grid_AlarmCase', 'Alarm case'),
    ('EN', 'Grid_Tel', 'Phone'),
    ('EN', 'Grid_Oil', 'Oil'),
    ('EN', 'Grid_Temperature', 'Temperature'),
    ('EN', 'Grid_ACCStatus', 'ACC status'),
    ('EN', 'Grid_DoorStatus', 'Door status'),
    ('EN', 'Direction-North', 'North'),
    ('EN', 'Direction-Northeast', 'Northeast'),
    ('EN', 'Direction-East', 'East'),
    ('EN', 'Direction-Southeast', 'Southeast'),
    ('EN', 'Direction-South', 'South'),
    ('EN', 'Direction-Southwest', 'Southwest'),
    ('EN', 'Direction-West', 'West'),
    ('EN', 'Direction-Northwest', 'Northwest'),
    ('EN', 'Msg_Delete', 'Delete the selected records?'),
    ('EN', 'Msg_DeleteOK', 'The records have been deleted.'),
    ('EN', 'Msg_EnterPort', 'Please enter the port.'),
    ('EN', 'Msg_EnterUserID', 'Please enter the user ID.'),
    ('EN', 'Msg_EnterUserName', 'Please enter the user name.'),
    ('EN', 'Msg_NoRecord', 'No such record.'),
    ('EN', 'Msg_SaveOK', 'Saved'),
    ('EN', 'Msg_SaveFail', 'Saving failed.');
