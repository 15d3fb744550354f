CREATE TABLE Gardetro_Gen (
    ID int IDENTITY(1,1) PRIMARY KEY,
    ID_Etos int NOT NULL,
    Gen_Date datetime NOT NULL,
    Child_Sex nvarchar(1) NOT NULL
)
GO
CREATE TABLE Gardetro_Death (
    ID int IDENTITY(1,1) PRIMARY KEY,
    ID_Etos int NOT NULL,
    Death_Date datetime NOT NULL,
    Sex nvarchar(1) NOT NULL
)
GO
CREATE TABLE Gardetro_Wed (
    ID int IDENTITY(1,1) PRIMARY KEY,
    ID_Etos int NOT NULL,
    Wed_Date datetime NOT NULL,
    Wed_Type tinyint NOT NULL
)
GO
