DROP PROCEDURE IF EXISTS usp_MIS_TorlafenOTA_GeneralView
GO
CREATE PROCEDURE usp_MIS_TorlafenOTA_GeneralView
    @Dt datetime
AS
SELECT YEAR(@Dt) AS Etos, Fylo, COUNT(*) AS Synolo
FROM Dimotes
WHERE ImerominiaEggrafis <= @Dt AND (ImerominiaDiagrafis IS NULL OR ImerominiaDiagrafis > @Dt)
GROUP BY Fylo
GO
DROP PROCEDURE IF EXISTS usp_MIS_TorlafenOTA_AgePerDecade
GO
CREATE PROCEDURE usp_MIS_TorlafenOTA_AgePerDecade
    @AgeFrom int,
    @AgeTo int
AS
SELECT COUNT(*) AS cnt
FROM Dimotes
WHERE ImerominiaEggrafis <= GETDATE() AND (ImerominiaDiagrafis IS NULL OR ImerominiaDiagrafis > GETDATE())
    AND ((@AgeFrom = -1 AND ImerominiaGennisis IS NULL)
    OR (ImerominiaGennisis IS NOT NULL AND DATEDIFF(year, ImerominiaGennisis, GETDATE()) - CASE WHEN DATEADD(year, DATEDIFF(year, ImerominiaGennisis, GETDATE()), ImerominiaGennisis) > GETDATE() THEN 1 ELSE 0 END BETWEEN @AgeFrom AND @AgeTo))
GO
DROP PROCEDURE IF EXISTS usp_MIS_TorlafenOTA_CountM_F
GO
CREATE PROCEDURE usp_MIS_TorlafenOTA_CountM_F
    @AgeFrom int,
    @AgeTo int
AS
SELECT ISNULL(SUM(CASE WHEN Fylo = 'Male' THEN 1 ELSE 0 END), 0) AS Male,
    ISNULL(SUM(CASE WHEN Fylo = 'Female' THEN 1 ELSE 0 END), 0) AS Female
FROM Dimotes
WHERE ImerominiaEggrafis <= GETDATE() AND (ImerominiaDiagrafis IS NULL OR ImerominiaDiagrafis > GETDATE())
    AND ((@AgeFrom = -1 AND ImerominiaGennisis IS NULL)
    OR (ImerominiaGennisis IS NOT NULL AND DATEDIFF(year, ImerominiaGennisis, GETDATE()) - CASE WHEN DATEADD(year, DATEDIFF(year, ImerominiaGennisis, GETDATE()), ImerominiaGennisis) > GETDATE() THEN 1 ELSE 0 END BETWEEN @AgeFrom AND @AgeTo))
GO
DROP PROCEDURE IF EXISTS usp_MIS_TorlafenOTA_Count_Ithag
GO
CREATE PROCEDURE usp_MIS_TorlafenOTA_Count_Ithag
AS
SELECT i.IthagDescr, COUNT(*) AS cnt
FROM Dimotes d LEFT JOIN Ithageneies i ON i.IthagID = d.IthagID
WHERE d.ImerominiaEggrafis <= GETDATE() AND (d.ImerominiaDiagrafis IS NULL OR d.ImerominiaDiagrafis > GETDATE())
GROUP BY i.IthagDescr
ORDER BY cnt DESC, i.IthagDescr
GO
