DROP PROCEDURE IF EXISTS usp_MIS_Ethsia_Proypol_Exoda
GO
CREATE PROCEDURE usp_MIS_Ethsia_Proypol_Exoda
    @Xrisi int
AS
SELECT SUM(ArxikiPistosi) AS Proypol_Exoda
FROM OikProypExoda
WHERE Xrisi = @Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Ethsia_Anamorf_Exoda
GO
CREATE PROCEDURE usp_MIS_Ethsia_Anamorf_Exoda
    @Xrisi int
AS
SELECT SUM(Poso) AS Anamorf_Exoda
FROM OikAnamorfoseis
WHERE Xrisi = @Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Ethsia_Tripl_Beb
GO
CREATE PROCEDURE usp_MIS_Ethsia_Tripl_Beb
    @Xrisi int
AS
SELECT SUM(Poso) AS Tripl_Beb
FROM OikVevaioseis
WHERE Xrisi = @Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Ethsia_Diagrafes
GO
CREATE PROCEDURE usp_MIS_Ethsia_Diagrafes
    @Xrisi int
AS
SELECT SUM(Poso) AS Diagrafes
FROM OikDiagrafes
WHERE Xrisi = @Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Ethsia_Gr_Eispr
GO
CREATE PROCEDURE usp_MIS_Ethsia_Gr_Eispr
    @Xrisi int
AS
SELECT SUM(Poso) AS Gr_Eispr
FROM OikEispraxeis
WHERE Xrisi = @Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Timol_Sum
GO
CREATE PROCEDURE usp_MIS_Timol_Sum
    @Xrisi int
AS
SELECT SUM(Katharo) AS Katharo, SUM(FPA) AS FPA
FROM OikTimologia
WHERE Xrisi = @Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Ethsia_XEP
GO
CREATE PROCEDURE usp_MIS_Ethsia_XEP
    @Xrisi int
AS
SELECT SUM(Poso) AS Entalthenta
FROM OikXEP
WHERE Xrisi = @Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Ethsia_Plirothenta
GO
CREATE PROCEDURE usp_MIS_Ethsia_Plirothenta
    @Xrisi int
AS
SELECT SUM(Poso) AS Entalthenta
FROM OikXEP
WHERE Xrisi = @Xrisi AND ImerominiaPliromis IS NOT NULL
GO
DROP PROCEDURE IF EXISTS usp_MIS_Esoda
GO
CREATE PROCEDURE usp_MIS_Esoda
AS
SELECT x.Xrisi,
       ISNULL((SELECT SUM(v.Poso) FROM OikVevaioseis v WHERE v.Xrisi = x.Xrisi), 0) AS SynVevaiotheda,
       ISNULL((SELECT SUM(e.Poso) FROM OikEispraxeis e WHERE e.Xrisi = x.Xrisi), 0) AS Eispraxtheda,
       ISNULL((SELECT SUM(d.Poso) FROM OikDiagrafes d WHERE d.Xrisi = x.Xrisi), 0) AS Diagrafeda,
       ISNULL((SELECT SUM(v.Poso) FROM OikVevaioseis v WHERE v.Xrisi = x.Xrisi), 0)
       - ISNULL((SELECT SUM(e.Poso) FROM OikEispraxeis e WHERE e.Xrisi = x.Xrisi), 0)
       - ISNULL((SELECT SUM(d.Poso) FROM OikDiagrafes d WHERE d.Xrisi = x.Xrisi), 0) AS EisprakteoYpoloipo
FROM MIS_Xriseis x
ORDER BY x.Xrisi DESC
GO
DROP PROCEDURE IF EXISTS usp_MIS_Exoda
GO
CREATE PROCEDURE usp_MIS_Exoda
AS
SELECT x.Xrisi,
       ISNULL((SELECT SUM(t.Katharo + t.FPA) FROM OikTimologia t WHERE t.Xrisi = x.Xrisi), 0) AS ParastatikaDapanon,
       ISNULL((SELECT SUM(p.Poso) FROM OikXEP p WHERE p.Xrisi = x.Xrisi AND p.ImerominiaPliromis IS NOT NULL), 0) AS Plirotheda,
       ISNULL((SELECT SUM(t.Katharo + t.FPA) FROM OikTimologia t WHERE t.Xrisi = x.Xrisi), 0)
       - ISNULL((SELECT SUM(p.Poso) FROM OikXEP p WHERE p.Xrisi = x.Xrisi AND p.ImerominiaPliromis IS NOT NULL), 0) AS AplirotaTim
FROM MIS_Xriseis x
ORDER BY x.Xrisi DESC
GO
DROP PROCEDURE IF EXISTS usp_MIS_Eispraxeis_PerMonth
GO
CREATE PROCEDURE usp_MIS_Eispraxeis_PerMonth
    @Xrisi int
AS
SELECT m.Minas, m.M_Short_Name, m.M_Full_Name,
       ISNULL((SELECT SUM(e.Poso) FROM OikEispraxeis e WHERE e.Xrisi = @Xrisi AND MONTH(e.Imerominia) = m.Minas), 0) AS Poso
FROM MIS_Mines m
ORDER BY m.Minas
GO
DROP PROCEDURE IF EXISTS usp_MIS_Eispraxeis_MperXrisis
GO
CREATE PROCEDURE usp_MIS_Eispraxeis_MperXrisis
    @Month varchar(2)
AS
SELECT x.Xrisi,
       ISNULL((SELECT SUM(e.Poso) FROM OikEispraxeis e WHERE e.Xrisi = x.Xrisi AND MONTH(e.Imerominia) = CAST(@Month AS int)), 0) AS Poso
FROM MIS_Xriseis x
ORDER BY x.Xrisi
GO
DROP PROCEDURE IF EXISTS usp_MIS_Vevaioseis_PerMonth
GO
CREATE PROCEDURE usp_MIS_Vevaioseis_PerMonth
    @Xrisi int
AS
SELECT m.Minas, m.M_Short_Name, m.M_Full_Name,
       ISNULL((SELECT SUM(v.Poso) FROM OikVevaioseis v WHERE v.Xrisi = @Xrisi AND MONTH(v.Imerominia) = m.Minas), 0) AS Poso
FROM MIS_Mines m
ORDER BY m.Minas
GO
DROP PROCEDURE IF EXISTS usp_MIS_Plirotheda_PerMonth
GO
CREATE PROCEDURE usp_MIS_Plirotheda_PerMonth
    @Xrisi int
AS
SELECT m.Minas, m.M_Short_Name, m.M_Full_Name,
       ISNULL((SELECT SUM(p.Poso) FROM OikXEP p WHERE p.Xrisi = @Xrisi AND p.ImerominiaPliromis IS NOT NULL AND MONTH(p.ImerominiaPliromis) = m.Minas), 0) AS Poso
FROM MIS_Mines m
ORDER BY m.Minas
GO
DROP PROCEDURE IF EXISTS usp_MIS_Endalmatop_PerMonth
GO
CREATE PROCEDURE usp_MIS_Endalmatop_PerMonth
    @Xrisi int
AS
SELECT m.Minas, m.M_Short_Name, m.M_Full_Name,
       ISNULL((SELECT SUM(p.Poso) FROM OikXEP p WHERE p.Xrisi = @Xrisi AND MONTH(p.ImerominiaEkdosis) = m.Minas), 0) AS Poso
FROM MIS_Mines m
ORDER BY m.Minas
GO
DROP PROCEDURE IF EXISTS usp_MIS_ViewOfeilTransactions
GO
CREATE PROCEDURE usp_MIS_ViewOfeilTransactions
    @ID int,
    @Eponymia varchar(100),
    @AFM varchar(9)
AS
SELECT v.Xrisi, v.Imerominia, N'Βεβαίωση' AS Eidos, v.Perigrafi, v.Poso
FROM OikVevaioseis v INNER JOIN OikOfeil o ON o.OikOfeilID = v.OikOfeilID
WHERE o.OikOfeilID = @ID OR (@AFM <> '' AND o.OikOfeilAFM = @AFM)
UNION ALL
SELECT e.Xrisi, e.Imerominia, N'Είσπραξη' AS Eidos, e.Perigrafi, e.Poso
FROM OikEispraxeis e INNER JOIN OikOfeil o ON o.OikOfeilID = e.OikOfeilID
WHERE o.OikOfeilID = @ID OR (@AFM <> '' AND o.OikOfeilAFM = @AFM)
UNION ALL
SELECT d.Xrisi, d.Imerominia, N'Διαγραφή' AS Eidos, d.Perigrafi, d.Poso
FROM OikDiagrafes d INNER JOIN OikOfeil o ON o.OikOfeilID = d.OikOfeilID
WHERE o.OikOfeilID = @ID OR (@AFM <> '' AND o.OikOfeilAFM = @AFM)
ORDER BY Xrisi DESC, Imerominia
GO
DROP PROCEDURE IF EXISTS usp_MIS_ViewPromTransactions
GO
CREATE PROCEDURE usp_MIS_ViewPromTransactions
    @Xrisi int,
    @ID int,
    @Eponymia varchar(100),
    @AFM varchar(9)
AS
SELECT t.Xrisi, t.Imerominia, N'Τιμολόγιο' AS Eidos, t.Perigrafi, t.Katharo + t.FPA AS Poso
FROM OikTimologia t INNER JOIN OikProm p ON p.OikPromID = t.OikPromID
WHERE t.Xrisi = @Xrisi AND (p.OikPromID = @ID OR (@AFM <> '' AND p.OikPromAFM = @AFM))
UNION ALL
SELECT x.Xrisi, x.ImerominiaEkdosis, N'Ένταλμα' AS Eidos, x.Perigrafi, x.Poso
FROM OikXEP x INNER JOIN OikProm p ON p.OikPromID = x.OikPromID
WHERE x.Xrisi = @Xrisi AND (p.OikPromID = @ID OR (@AFM <> '' AND p.OikPromAFM = @AFM))
UNION ALL
SELECT x.Xrisi, x.ImerominiaPliromis, N'Πληρωμή' AS Eidos, x.Perigrafi, x.Poso
FROM OikXEP x INNER JOIN OikProm p ON p.OikPromID = x.OikPromID
WHERE x.Xrisi = @Xrisi AND x.ImerominiaPliromis IS NOT NULL AND (p.OikPromID = @ID OR (@AFM <> '' AND p.OikPromAFM = @AFM))
ORDER BY Imerominia
GO
