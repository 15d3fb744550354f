CREATE TABLE Fleet_Kiniseis (
    Kin_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Kin_Date datetime NOT NULL,
    Kin_Ar_Kykl nvarchar(20) NOT NULL,
    Kin_Km int NOT NULL
)
GO
