DROP PROCEDURE IF EXISTS usp_MIS_Kliseis_Synola
GO
CREATE PROCEDURE usp_MIS_Kliseis_Synola
AS
SELECT YEAR(Kl_Date) AS Etos,
       COUNT(*) AS Kliseis,
       SUM(CASE WHEN Kl_Eksoflisi = 1 THEN 1 ELSE 0 END) AS Eksoflimenes,
       SUM(Kl_Prostimo) AS Prostima
FROM Kliseis
GROUP BY YEAR(Kl_Date)
ORDER BY YEAR(Kl_Date) DESC
GO
