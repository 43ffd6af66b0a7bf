-- A forest site's drawn map objects (017 F_A_T_QUASATOR's map tools, SaveGeoData): their kind (POLYGON, LINESTRING, POI,
-- TEXT) and the point's or text's caption.
ALTER TABLE T_QUASATOR_GEO ADD TYP NVARCHAR(50) NULL
GO
ALTER TABLE T_QUASATOR_GEO ADD INFO NVARCHAR(255) NULL
GO
