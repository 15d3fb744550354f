CREATE TABLE Prot_Main (
    Prot_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Prot_Etos int NOT NULL,
    Prot_Date datetime NOT NULL,
    Prot_Type nchar(1) NOT NULL,
    Prot_Apost_Apod nvarchar(200) NULL
)
GO
