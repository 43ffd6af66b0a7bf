-- wfp_MAP_MODULE_SEL @pNodeTag, @pID_USERS, @pID_ACL, @pIDs: the positions of the logistics records @pIDs (comma-separated)
-- listed on the node @pNodeTag, for the map of the list (017 F_GMapGridView, C_Map.AddGeoObjects): wood-ready notices
-- (BER_MEL), transport orders (TRANS_AUF), delivery confirmations (ANLIEFERBESTAETIGUNG) at their own position, delivery
-- notes (LIEFERSCHEIN) at their transport order's. Records without a position give no row.
SELECT BM.ID, BM.NUMMER AS INFO, GP.GEO.STAsBinary() AS GEO_BINARY, GP.GEO.STSrid AS SRID
FROM BEREITSMELDUNG BM INNER JOIN GEO_POSITION GP ON GP.ID = BM.ID_GEO_POSITION
WHERE @pNodeTag = 'BER_MEL' AND ',' + @pIDs + ',' LIKE '%,' + CAST(BM.ID AS NVARCHAR(20)) + ',%'
UNION ALL
SELECT TA.ID, TA.NUMMER, GP.GEO.STAsBinary(), GP.GEO.STSrid
FROM TRANSPORTAUFTRAG TA INNER JOIN GEO_POSITION GP ON GP.ID = TA.ID_GEO_POSITION
WHERE @pNodeTag = 'TRANS_AUF' AND ',' + @pIDs + ',' LIKE '%,' + CAST(TA.ID AS NVARCHAR(20)) + ',%'
UNION ALL
SELECT AB.ID, AB.NUMMER, GP.GEO.STAsBinary(), GP.GEO.STSrid
FROM ANLIEFERBESTAETIGUNG AB INNER JOIN GEO_POSITION GP ON GP.ID = AB.ID_GEO_POSITION
WHERE @pNodeTag = 'ANLIEFERBESTAETIGUNG' AND ',' + @pIDs + ',' LIKE '%,' + CAST(AB.ID AS NVARCHAR(20)) + ',%'
UNION ALL
SELECT L.ID, L.NUMMER, GP.GEO.STAsBinary(), GP.GEO.STSrid
FROM LIEFERSCHEIN L INNER JOIN TRANSPORTAUFTRAG TA ON TA.ID = L.ID_TRANSPORTAUFTRAG INNER JOIN GEO_POSITION GP ON GP.ID = TA.ID_GEO_POSITION
WHERE @pNodeTag = 'LIEFERSCHEIN' AND ',' + @pIDs + ',' LIKE '%,' + CAST(L.ID AS NVARCHAR(20)) + ',%';
