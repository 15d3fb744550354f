DROP PROCEDURE IF EXISTS usp_MIS_Gen_Synola
GO
CREATE PROCEDURE usp_MIS_Gen_Synola
AS
SELECT ID_Etos AS Etos,
    SUM(CASE WHEN Child_Sex = N'Α' THEN 1 ELSE 0 END) AS male,
    SUM(CASE WHEN Child_Sex = N'Θ' THEN 1 ELSE 0 END) AS female,
    COUNT(*) AS Synolo
FROM Gardetro_Gen
GROUP BY ID_Etos
ORDER BY ID_Etos DESC
GO
DROP PROCEDURE IF EXISTS usp_MIS_Gen_PerMonth
GO
CREATE PROCEDURE usp_MIS_Gen_PerMonth
    @Etos int
AS
SELECT CASE MONTH(Gen_Date) WHEN 1 THEN N'Ιαν' WHEN 2 THEN N'Φεβ' WHEN 3 THEN N'Μαρ' WHEN 4 THEN N'Απρ' WHEN 5 THEN N'Μαΐ' WHEN 6 THEN N'Ιουν' WHEN 7 THEN N'Ιουλ' WHEN 8 THEN N'Αυγ' WHEN 9 THEN N'Σεπ' WHEN 10 THEN N'Οκτ' WHEN 11 THEN N'Νοε' WHEN 12 THEN N'Δεκ' END AS M_Short_Name,
    ID_Etos AS Etos,
    SUM(CASE WHEN Child_Sex = N'Α' THEN 1 ELSE 0 END) AS male,
    SUM(CASE WHEN Child_Sex = N'Θ' THEN 1 ELSE 0 END) AS female,
    COUNT(*) AS Synolo
FROM Gardetro_Gen
WHERE ID_Etos = @Etos
GROUP BY ID_Etos, MONTH(Gen_Date)
ORDER BY MONTH(Gen_Date)
GO
DROP PROCEDURE IF EXISTS usp_MIS_Death_Synola
GO
CREATE PROCEDURE usp_MIS_Death_Synola
AS
SELECT ID_Etos AS Etos,
    SUM(CASE WHEN Sex = N'Α' THEN 1 ELSE 0 END) AS male,
    SUM(CASE WHEN Sex = N'Θ' THEN 1 ELSE 0 END) AS female,
    COUNT(*) AS Synolo
FROM Gardetro_Death
GROUP BY ID_Etos
ORDER BY ID_Etos DESC
GO
DROP PROCEDURE IF EXISTS usp_MIS_Death_PerMonth
GO
CREATE PROCEDURE usp_MIS_Death_PerMonth
    @Etos int
AS
SELECT CASE MONTH(Death_Date) WHEN 1 THEN N'Ιαν' WHEN 2 THEN N'Φεβ' WHEN 3 THEN N'Μαρ' WHEN 4 THEN N'Απρ' WHEN 5 THEN N'Μαΐ' WHEN 6 THEN N'Ιουν' WHEN 7 THEN N'Ιουλ' WHEN 8 THEN N'Αυγ' WHEN 9 THEN N'Σεπ' WHEN 10 THEN N'Οκτ' WHEN 11 THEN N'Νοε' WHEN 12 THEN N'Δεκ' END AS M_Short_Name,
    ID_Etos AS Etos,
    SUM(CASE WHEN Sex = N'Α' THEN 1 ELSE 0 END) AS male,
    SUM(CASE WHEN Sex = N'Θ' THEN 1 ELSE 0 END) AS female,
    COUNT(*) AS Synolo
FROM Gardetro_Death
WHERE ID_Etos = @Etos
GROUP BY ID_Etos, MONTH(Death_Date)
ORDER BY MONTH(Death_Date)
GO
DROP PROCEDURE IF EXISTS usp_MIS_Wed_Synola
GO
CREATE PROCEDURE usp_MIS_Wed_Synola
AS
SELECT ID_Etos AS Etos,
    SUM(CASE WHEN Wed_Type = 1 THEN 1 ELSE 0 END) AS Thr,
    SUM(CASE WHEN Wed_Type <> 1 THEN 1 ELSE 0 END) AS Others,
    COUNT(*) AS Synolo
FROM Gardetro_Wed
GROUP BY ID_Etos
ORDER BY ID_Etos DESC
GO
DROP PROCEDURE IF EXISTS usp_MIS_Wed_PerMonth
GO
CREATE PROCEDURE usp_MIS_Wed_PerMonth
    @Etos int
AS
SELECT CASE MONTH(Wed_Date) WHEN 1 THEN N'Ιαν' WHEN 2 THEN N'Φεβ' WHEN 3 THEN N'Μαρ' WHEN 4 THEN N'Απρ' WHEN 5 THEN N'Μαΐ' WHEN 6 THEN N'Ιουν' WHEN 7 THEN N'Ιουλ' WHEN 8 THEN N'Αυγ' WHEN 9 THEN N'Σεπ' WHEN 10 THEN N'Οκτ' WHEN 11 THEN N'Νοε' WHEN 12 THEN N'Δεκ' END AS M_Short_Name,
    ID_Etos AS Etos,
    SUM(CASE WHEN Wed_Type = 1 THEN 1 ELSE 0 END) AS Thr,
    SUM(CASE WHEN Wed_Type <> 1 THEN 1 ELSE 0 END) AS Others,
    COUNT(*) AS Synolo
FROM Gardetro_Wed
WHERE ID_Etos = @Etos
GROUP BY ID_Etos, MONTH(Wed_Date)
ORDER BY MONTH(Wed_Date)
GO
