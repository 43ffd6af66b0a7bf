-- wfp_T_GEMARKUNG_GEO_SEL @IDs: the map objects of the cadastral districts @IDs (comma-separated) for F_A_T_GEMARKUNG's and
-- the address's district tab's maps (C_Map.AddGeoObjects): each link with its district, position and geometry. Links
-- without a geometry give no row.
SELECT G.ID, G.ID AS ID_TABLE_GEO, G.ID_T_GEMARKUNG AS ID_TABLE, G.ID_GEO_POSITION, NULL AS INFO, NULL AS TYP,
       GP.GEO.STSrid AS SRID, GP.GEO.STAsBinary() AS GEO_BINARY
FROM T_GEMARKUNG_GEO G INNER JOIN GEO_POSITION GP ON GP.ID = G.ID_GEO_POSITION
WHERE GP.GEO IS NOT NULL AND ',' + @IDs + ',' LIKE '%,' + CAST(G.ID_T_GEMARKUNG AS NVARCHAR(20)) + ',%';
