DROP PROCEDURE IF EXISTS usp_MIS_Prot_Main_Synola
GO
CREATE PROCEDURE usp_MIS_Prot_Main_Synola
AS
SELECT Prot_Etos AS Etos,
       SUM(CASE WHEN Prot_Type = 'E' THEN 1 ELSE 0 END) AS Eiserx,
       SUM(CASE WHEN Prot_Type = 'X' THEN 1 ELSE 0 END) AS Ekserx,
       SUM(CASE WHEN Prot_Type = 'O' THEN 1 ELSE 0 END) AS Oikoth,
       COUNT(*) AS Synolo
FROM Prot_Main
GROUP BY Prot_Etos
ORDER BY Prot_Etos DESC
GO
DROP PROCEDURE IF EXISTS usp_MIS_Prot_Main_PerMonth
GO
CREATE PROCEDURE usp_MIS_Prot_Main_PerMonth
    @Etos int
AS
SELECT CASE MONTH(Prot_Date) WHEN 1 THEN N'Ιαν' WHEN 2 THEN N'Φεβ' WHEN 3 THEN N'Μαρ' WHEN 4 THEN N'Απρ'
           WHEN 5 THEN N'Μαΐ' WHEN 6 THEN N'Ιουν' WHEN 7 THEN N'Ιουλ' WHEN 8 THEN N'Αυγ'
           WHEN 9 THEN N'Σεπ' WHEN 10 THEN N'Οκτ' WHEN 11 THEN N'Νοε' ELSE N'Δεκ' END AS M_Short_Name,
       Prot_Etos AS Etos,
       SUM(CASE WHEN Prot_Type = 'E' THEN 1 ELSE 0 END) AS Eiserx,
       SUM(CASE WHEN Prot_Type = 'X' THEN 1 ELSE 0 END) AS Ekserx,
       SUM(CASE WHEN Prot_Type = 'O' THEN 1 ELSE 0 END) AS Oikoth,
       COUNT(*) AS Synolo
FROM Prot_Main
WHERE Prot_Etos = @Etos
GROUP BY Prot_Etos, MONTH(Prot_Date)
ORDER BY MONTH(Prot_Date)
GO
DROP PROCEDURE IF EXISTS usp_MIS_Prot_Frequently_ApostApod
GO
CREATE PROCEDURE usp_MIS_Prot_Frequently_ApostApod
AS
SELECT TOP 100 Prot_Apost_Apod AS Onoma,
       SUM(CASE WHEN Prot_Type = 'E' THEN 1 ELSE 0 END) AS Apostoleas,
       SUM(CASE WHEN Prot_Type = 'X' THEN 1 ELSE 0 END) AS Apodektis,
       COUNT(*) AS Synolo
FROM Prot_Main
WHERE Prot_Type IN ('E', 'X') AND Prot_Apost_Apod <> ''
GROUP BY Prot_Apost_Apod
ORDER BY COUNT(*) DESC, Prot_Apost_Apod
GO
