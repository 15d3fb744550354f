DROP PROCEDURE IF EXISTS usp_MIS_Fleet_Synola
GO
CREATE PROCEDURE usp_MIS_Fleet_Synola
AS
SELECT YEAR(Kin_Date) AS Etos,
       COUNT(DISTINCT Kin_Ar_Kykl) AS Oximata,
       COUNT(*) AS Kiniseis,
       SUM(Kin_Km) AS Km
FROM Fleet_Kiniseis
GROUP BY YEAR(Kin_Date)
ORDER BY YEAR(Kin_Date) DESC
GO
