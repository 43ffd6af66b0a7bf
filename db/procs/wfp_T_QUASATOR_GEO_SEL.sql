-- wfp_T_QUASATOR_GEO_SEL @IDs: the map objects of the forest sites @IDs (comma-separated) for F_A_T_QUASATOR's map
-- (C_Map.AddGeoObjects): each link with its site, position, kind, caption and geometry. Links without a geometry give no row.
SELECT G.ID, G.ID AS ID_TABLE_GEO, G.ID_T_QUASATOR AS ID_TABLE, G.ID_GEO_POSITION, G.INFO, G.TYP,
       GP.GEO.STSrid AS SRID, GP.GEO.STAsBinary() AS GEO_BINARY
FROM T_QUASATOR_GEO G INNER JOIN GEO_POSITION GP ON GP.ID = G.ID_GEO_POSITION
WHERE GP.GEO IS NOT NULL AND ',' + @IDs + ',' LIKE '%,' + CAST(G.ID_T_QUASATOR AS NVARCHAR(20)) + ',%';
