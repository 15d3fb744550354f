CREATE TABLE Kliseis (
    Kl_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Kl_Date datetime NOT NULL,
    Kl_Ar_Kykl nvarchar(20) NOT NULL,
    Kl_Prostimo decimal(10,2) NOT NULL,
    Kl_Eksoflisi bit NOT NULL
)
GO
