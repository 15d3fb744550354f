CREATE TABLE Ithageneies (
    IthagID int PRIMARY KEY,
    IthagDescr nvarchar(60) NOT NULL
)
GO
CREATE TABLE Dimotes (
    DimotisID int IDENTITY(1,1) PRIMARY KEY,
    Fylo varchar(6) NOT NULL,
    ImerominiaGennisis datetime NULL,
    ImerominiaEggrafis datetime NOT NULL,
    ImerominiaDiagrafis datetime NULL,
    IthagID int NULL
)
GO
