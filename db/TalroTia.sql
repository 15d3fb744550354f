CREATE TABLE Torlafen_Nomos (
    NomosID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NomosDescr nvarchar(50) NULL
)
GO
CREATE TABLE Torlafen_Nomarxia (
    NomarxID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    NomarxDescr nvarchar(50) NULL,
    NomosID int NULL
)
GO
CREATE TABLE Torlafen_Ota (
    OtaID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IsDimos bit NULL,
    OtaDescr nvarchar(50) NULL,
    NomosID int NULL,
    NomarxID int NULL,
    OtaPopul int NULL,
    IsSpecialGardetro bit NULL,
    Kod_Eklog nvarchar(4) NULL
)
GO
CREATE TABLE Torlafen_DD (
    DDID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    OtaID int NULL,
    DDDescr nvarchar(50) NULL,
    DDXaraktir nvarchar(6) NULL,
    DDPopul int NULL,
    DDIsEdra bit NULL,
    DDIsDimos bit NULL
)
GO
CREATE TABLE Torlafen_Ota_Params (
    OTA_IsDimos bit NULL,
    OTA_Text nvarchar(50) NULL,
    OTA_Name nvarchar(50) NULL,
    OTA_Name_Gen nvarchar(50) NULL,
    OTA_Nomarxia nvarchar(50) NULL,
    OTA_Perifereia nvarchar(50) NULL,
    OTA_DD_ID int NULL,
    OTA_ID int NULL,
    Icon_Dimou nvarchar(255) NULL,
    Do_T int NULL
)
GO
CREATE TABLE Torlafen_User (
    UserID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserPass nvarchar(50) NULL,
    UserName nvarchar(50) NULL,
    UserFullName nvarchar(50) NULL,
    UserPassNT nvarchar(50) NULL,
    UserNameNT nvarchar(50) NULL,
    User_DieythID int NULL,
    ViewRecs_Dieyth int NULL,
    User_A_ID int NULL,
    User_Empl_ID int NULL
)
GO
CREATE TABLE Torlafen_App (
    AppID int NOT NULL PRIMARY KEY,
    AppName nvarchar(50) NULL,
    AppText ntext NULL,
    AppVer nvarchar(20) NULL,
    AppDate datetime NULL,
    IsActive bit NULL
)
GO
CREATE TABLE Torlafen_Action (
    ActionID int NOT NULL PRIMARY KEY,
    ActionDescr nvarchar(250) NULL,
    AppID int NULL,
    ActionDateIn datetime NULL
)
GO
CREATE TABLE Torlafen_Role (
    RoleID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RoleDescr nvarchar(50) NULL,
    AppID int NULL
)
GO
CREATE TABLE Torlafen_UserRole (
    UserID int NOT NULL,
    RoleID int NOT NULL,
    PRIMARY KEY (UserID, RoleID)
)
GO
CREATE TABLE Torlafen_UserRight (
    RoleID int NOT NULL,
    ActionID int NOT NULL,
    PRIMARY KEY (RoleID, ActionID)
)
GO
CREATE TABLE Torlafen_DefaultValues (
    DefValID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AppID int NULL,
    DefValueName nvarchar(255) NULL,
    DefValue nvarchar(255) NULL
)
GO
CREATE TABLE Torlafen_Reports (
    ReportID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReportTitle nvarchar(100) NULL,
    SQLQuery ntext NULL,
    ReportType nvarchar(100) NULL,
    Sequence int NULL,
    ReportFileName nvarchar(50) NULL,
    ReportCategory nvarchar(50) NULL,
    Tag_Name nvarchar(50) NULL,
    Changed bit NULL
)
GO
CREATE TABLE Torlafen_Report_Parameters (
    ParameterID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReportID int NULL,
    Caption nvarchar(100) NULL,
    Name nvarchar(100) NULL,
    ParameterType nvarchar(100) NULL,
    SQLQuery ntext NULL,
    Sequence int NULL
)
GO
CREATE TABLE Torlafen_Signatures (
    S_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    S_Title nvarchar(50) NULL,
    S_Text ntext NULL,
    S_Def bit NULL
)
GO
CREATE TABLE Trace_Activity (
    TraceID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Trace_DateTime datetime NULL,
    Trace_App_ID int NULL,
    Trace_UserID int NULL,
    Trace_RecID int NULL,
    Trace_Procedure nvarchar(50) NULL,
    Trace_Column_Name nvarchar(50) NULL,
    Trace_Old_Value nvarchar(100) NULL,
    Trace_New_Value nvarchar(100) NULL
)
GO
CREATE TABLE Torlafen_Pic (
    RecID int NULL,
    TableName nvarchar(50) NULL
)
GO
CREATE TABLE Torlafen_eltaaddress (
    street nvarchar(100) NULL,
    no nvarchar(20) NULL,
    zip nvarchar(10) NULL,
    area nvarchar(100) NULL,
    nomos nvarchar(100) NULL,
    perif nvarchar(100) NULL
)
GO
CREATE TABLE Prot_Main (
    M_AAProtok int NULL,
    M_AADieyth int NULL,
    M_Etos int NULL,
    M_D_ID int NULL
)
GO
INSERT INTO Torlafen_App (AppID, AppName, AppText, AppVer, AppDate, IsActive) VALUES (101, 'TalroTia', N'M.I.S. ΔΗΜΑΡΧΟΥ', '1.0', NULL, 1)
GO
INSERT INTO Torlafen_Ota_Params (OTA_IsDimos, OTA_Text, OTA_Name, OTA_Name_Gen, OTA_Nomarxia, OTA_Perifereia, OTA_DD_ID, OTA_ID, Icon_Dimou, Do_T) VALUES (1, '', '', '', '', '', NULL, NULL, '', 0)
GO
INSERT INTO Torlafen_User (UserPass, UserName, UserFullName, UserPassNT, UserNameNT) VALUES ('66#69#72#6E#73#', 'admin', N'Διαχειριστής', '', '')
GO
INSERT INTO Torlafen_Action (ActionID, ActionDescr, AppID) VALUES (1, N'Νέα εγγραφή', 101)
GO
INSERT INTO Torlafen_Action (ActionID, ActionDescr, AppID) VALUES (2, N'Διόρθωση εγγραφής', 101)
GO
INSERT INTO Torlafen_Action (ActionID, ActionDescr, AppID) VALUES (3, N'Διαγραφή εγγραφών', 101)
GO
INSERT INTO Torlafen_Role (RoleDescr, AppID) VALUES (N'Διαχειριστές', 101)
GO
INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (1, 1)
GO
INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (1, 2)
GO
INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (1, 3)
GO
INSERT INTO Torlafen_UserRole (UserID, RoleID) VALUES (1, 1)
GO
