CREATE TABLE MIS_Xriseis (
    Xrisi int NOT NULL,
    CONSTRAINT PK_MIS_Xriseis PRIMARY KEY CLUSTERED (Xrisi DESC)
)
GO
CREATE TABLE MIS_Mines (
    Minas int NOT NULL PRIMARY KEY,
    M_Short_Name nvarchar(10) NOT NULL,
    M_Full_Name nvarchar(20) NOT NULL
)
GO
INSERT INTO MIS_Mines (Minas, M_Short_Name, M_Full_Name) VALUES
    (1, N'Ιαν', N'ΙΑΝΟΥΑΡΙΟΣ'), (2, N'Φεβ', N'ΦΕΒΡΟΥΑΡΙΟΣ'), (3, N'Μαρ', N'ΜΑΡΤΙΟΣ'),
    (4, N'Απρ', N'ΑΠΡΙΛΙΟΣ'), (5, N'Μαΐ', N'ΜΑΙΟΣ'), (6, N'Ιουν', N'ΙΟΥΝΙΟΣ'),
    (7, N'Ιουλ', N'ΙΟΥΛΙΟΣ'), (8, N'Αυγ', N'ΑΥΓΟΥΣΤΟΣ'), (9, N'Σεπ', N'ΣΕΠΤΕΜΒΡΙΟΣ'),
    (10, N'Οκτ', N'ΟΚΤΩΒΡΙΟΣ'), (11, N'Νοε', N'ΝΟΕΜΒΡΙΟΣ'), (12, N'Δεκ', N'ΔΕΚΕΜΒΡΙΟΣ')
GO
CREATE TABLE OikProypExoda (
    ProypID int IDENTITY(1,1) PRIMARY KEY,
    Xrisi int NOT NULL,
    ArxikiPistosi decimal(18,2) NOT NULL
)
GO
CREATE TABLE OikAnamorfoseis (
    AnamID int IDENTITY(1,1) PRIMARY KEY,
    Xrisi int NOT NULL,
    Poso decimal(18,2) NOT NULL
)
GO
CREATE TABLE OikOfeil (
    OikOfeilID int IDENTITY(1,1) PRIMARY KEY,
    OikOfeilEponymia nvarchar(100) NOT NULL,
    OikOfeilEponymo nvarchar(50) NULL,
    OikOfeilOnoma nvarchar(50) NULL,
    OikOfeilAFM varchar(9) NULL
)
GO
CREATE TABLE OikVevaioseis (
    VevID int IDENTITY(1,1) PRIMARY KEY,
    Xrisi int NOT NULL,
    OikOfeilID int NOT NULL,
    Imerominia datetime NOT NULL,
    Perigrafi nvarchar(200) NULL,
    Poso decimal(18,2) NOT NULL
)
GO
CREATE TABLE OikEispraxeis (
    EisprID int IDENTITY(1,1) PRIMARY KEY,
    Xrisi int NOT NULL,
    OikOfeilID int NOT NULL,
    Imerominia datetime NOT NULL,
    Perigrafi nvarchar(200) NULL,
    Poso decimal(18,2) NOT NULL
)
GO
CREATE TABLE OikDiagrafes (
    DiagrID int IDENTITY(1,1) PRIMARY KEY,
    Xrisi int NOT NULL,
    OikOfeilID int NOT NULL,
    Imerominia datetime NOT NULL,
    Perigrafi nvarchar(200) NULL,
    Poso decimal(18,2) NOT NULL
)
GO
CREATE TABLE OikProm (
    OikPromID int IDENTITY(1,1) PRIMARY KEY,
    OikPromEponymia nvarchar(100) NOT NULL,
    OikPromEponymo nvarchar(50) NULL,
    OikPromOnoma nvarchar(50) NULL,
    OikPromAFM varchar(9) NULL
)
GO
CREATE TABLE OikTimologia (
    TimolID int IDENTITY(1,1) PRIMARY KEY,
    Xrisi int NOT NULL,
    OikPromID int NOT NULL,
    Imerominia datetime NOT NULL,
    Perigrafi nvarchar(200) NULL,
    Katharo decimal(18,2) NOT NULL,
    FPA decimal(18,2) NOT NULL
)
GO
CREATE TABLE OikXEP (
    XEPID int IDENTITY(1,1) PRIMARY KEY,
    Xrisi int NOT NULL,
    OikPromID int NOT NULL,
    ImerominiaEkdosis datetime NOT NULL,
    Perigrafi nvarchar(200) NULL,
    Poso decimal(18,2) NOT NULL,
    ImerominiaPliromis datetime NULL
)
GO
CREATE VIEW OikDap AS
SELECT Xrisi, Poso AS OikDapPoso FROM OikXEP
GO
